Option Strict Off
Option Explicit On
Imports VB = Microsoft.VisualBasic
Imports System.Runtime.InteropServices
Imports System.Text

''' <summary>
''' Turns mapped drive paths into network paths.
''' </summary>
Module Pathing
	
	<DllImport("mpr.dll", EntryPoint:="WNetGetConnection", CharSet:=CharSet.Unicode, SetLastError:=True)>
	Public Function WNetGetConnection(<MarshalAs(UnmanagedType.LPTStr)> ByVal localName As String, <MarshalAs(UnmanagedType.LPTStr)> ByVal remoteName As System.Text.StringBuilder, ByRef length As Integer) As Integer
	End Function

	
	''' <summary>
	''' Translates a mapped drive path to the original network path for that mapped drive.
	''' </summary>
	Public Function GetUNCPath2(ByVal originalPath As String) As String
		
		' WNetGetConnection fills this buffer and takes its size through pathLength.
		Dim pathRoot As System.Text.StringBuilder = New System.Text.StringBuilder(512)
		Dim pathLength As Integer = pathRoot.Capacity
		Dim folder As System.IO.DirectoryInfo = Nothing
		Dim relativePath As String
		
		' second char is ':'... must be a mapped path.
		If originalPath.Length >= 2 AndAlso originalPath.Chars(1) = ":"c Then
			Dim driveLetter As Char = originalPath.Chars(0)
			
			If ("a"c <= driveLetter AndAlso driveLetter <= "z"c) OrElse ("A"c <= driveLetter AndAlso driveLetter <= "Z"c) Then
				
				' Get the network path for this drive
                If WNetGetConnection(originalPath.Substring(0, 2), pathRoot, pathLength) = 0 Then
                    ' Find the relative path from root
                    folder = New System.IO.DirectoryInfo(originalPath)
                    ' Adds the part after the drive root, e.g. Z:\dados\a.txt with Z mapped to
                    ' \\server\share gives \\server\share\dados\a.txt.
                    relativePath = IO.Path.GetFullPath(originalPath).Substring(2)
                    Return pathRoot.ToString.Trim & relativePath
                End If
				
			End If
		End If
		
		' Local drives, UNC paths and failed lookups come back unchanged.
		Return originalPath
		
	End Function
	
End Module
