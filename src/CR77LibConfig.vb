Option Explicit On

''' <summary>The module's shared dialogs.</summary>
Module CR77LibConfig

	''' <summary>The common dialog the screens use to pick files.</summary>
	Public oCmdDialog As New VBLibrary.VB6CommonDialog

End Module
