' Stand-in for VBLibrary's control enums (part of the VB6 migration runtime stand-in).
' Each member has its VB6 name and value (VB ignores case, so a name that differs only in case is
' the same member).
Namespace VBLibrary

    ''' <summary>VB6 BorderStyle of labels and picture boxes: 0 none, 1 fixed single.</summary>
    Public Enum VB6BorderStyleConstants
        vbBSNone = 0
        vbFixedSingle = 1
    End Enum

    ''' <summary>VB6 BackStyle of labels: 0 transparent, 1 opaque.</summary>
    Public Enum VB6BackStyleConstants
        vbTransparent = 0
        vbOpaque = 1
    End Enum

    ''' <summary>VB6 Appearance: 0 flat, 1 3D.</summary>
    Public Enum VB6AppearanceConstants
        vbAppearFlat = 0
    End Enum

    ''' <summary>VB6's global alignment constants, reachable without qualification where a file imports VBLibrary.</summary>
    Public Module VB6AlignmentGlobals
        Public Const vbLeftJustify As VBRUN.AlignmentConstants = VBRUN.AlignmentConstants.vbLeftJustify
        Public Const vbCenter As VBRUN.AlignmentConstants = VBRUN.AlignmentConstants.vbCenter
    End Module

    Namespace VBRUN

        Public Enum ComboBoxConstants
            vbComboDropDown = 0
            vbComboSimple = 1
            vbComboDropdownList = 2
        End Enum

        Public Enum AlignmentConstants
            vbLeftJustify = 0
            vbRightJustify = 1
            vbCenter = 2
        End Enum

        Public Enum CheckBoxConstants
            vbUnchecked = 0
            vbChecked = 1
        End Enum

        Public Enum ButtonConstants
            vbButtonGraphical = 1
        End Enum

        ''' <summary>Same value as WinForms ScrollBars.Vertical.</summary>
        Public Enum ScrollBarConstants
            vbVertical = 2
        End Enum

    End Namespace

    Namespace MSMask

        ''' <summary>What a mask edit box copies and cuts: with or without the mask's literals.</summary>
        Public Enum ClipModeConstants
            mskIncludeLiterals = 0
            mskExcludeLiterals = 1
        End Enum

    End Namespace

End Namespace
