Imports System.IO

''' <summary>
''' Shows the trimmed contents of version.txt from the startup folder as the version, when that file
''' exists.
''' </summary>
Public Class frm_About
    Private Sub frm_About_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        Dim versionFile As String = Application.StartupPath & "\version.txt"
        If File.Exists(versionFile) Then lbl_Version.Text = "Version : " & File.ReadAllText(versionFile).Trim()
    End Sub
End Class
