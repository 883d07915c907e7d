' Stand-in for VBLibrary's control enums (part of the VB6 migration runtime stand-in).
Namespace VBLibrary

    Public Enum VB6BorderStyleConstants
        vbBSNone = 0
        vbFixedSingle = 1
    End Enum

    Public Enum VB6BackStyleConstants
        vbTransparent = 0
        vbOpaque = 1
    End Enum

    Public Enum VB6AppearanceConstants
        vb6Flat = 0
        vb63D = 1
    End Enum

    Namespace VBRUN

        Public Enum ComboBoxConstants
            vbComboDropDown = 0
            vbComboSimple = 1
            vbComboDropdownList = 2
        End Enum

    End Namespace

End Namespace
