Imports System.Windows.Forms.Design.FolderNameEditor

''' <summary>
''' Inherits FolderNameEditor only to reach its protected nested FolderBrowser class.
''' </summary>
Public Class FolderSelectDLG
    Inherits FolderNameEditor


    Dim fb As FolderBrowser = New FolderBrowser

    Public Function BrowseDialog(ByVal description As String, ByVal owner As Form) As String
        fb.Description = description
        fb.StartLocation = FolderBrowserFolder.Desktop
        fb.Style = FolderBrowserStyles.RestrictToDomain
        If (fb.ShowDialog(owner) = DialogResult.OK) Then
            Return fb.DirectoryPath
        End If
        ' Cancel or any other non-OK result returns an empty string.
        Return String.Empty
    End Function


End Class
