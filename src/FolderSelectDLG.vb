''' <summary>
''' Asks for a folder with the standard folder browser dialog.
''' </summary>
Public Class FolderSelectDLG


    Dim fb As FolderBrowserDialog = New FolderBrowserDialog

    Public Function BrowseDialog(ByVal description As String, ByVal owner As Form) As String
        fb.Description = description
        fb.RootFolder = Environment.SpecialFolder.Desktop
        If (fb.ShowDialog(owner) = DialogResult.OK) Then
            Return fb.SelectedPath
        End If
        ' Cancel or any other non-OK result returns an empty string.
        Return String.Empty
    End Function


End Class
