<Assembly: CollectionBehavior(DisableTestParallelization:=True)>

''' <summary>
''' Starts XtraRecipe_Form as the program does and stands in for the user's mouse and dialogs.
''' </summary>
Friend Module FormDriver

    ' Shown, so Form1_Load runs, with the method tab in front so its controls can be clicked.
    Function Started() As XtraRecipe_Form
        Dim f As New XtraRecipe_Form
        f.Show()
        f.SetupTab.SelectedTab = f.MethodTab
        Return f
    End Function

    ' A click or mouse press on a control that has no PerformClick.
    Sub Raise(ByVal c As Control, ByVal name As String, ByVal e As EventArgs)
        GetType(Control).GetMethod(name, BindingFlags.Instance Or BindingFlags.NonPublic).Invoke(c, New Object() {e})
    End Sub

    Sub ClickItem(ByVal box As ListBox, ByVal index As Integer)
        box.SelectedIndex = index
        Raise(box, "OnClick", EventArgs.Empty)
    End Sub

    Sub MouseDown(ByVal c As Control, ByVal button As MouseButtons)
        Raise(c, "OnMouseDown", New MouseEventArgs(button, 1, 2, 2, 0))
    End Sub

    ' Typing into a name box after clicking it.
    Sub TypeInto(ByVal box As TextBox, ByVal text As String)
        MouseDown(box, MouseButtons.Left)
        box.Text = text
    End Sub

    Function Items(ByVal box As ListBox) As String()
        Return box.Items.Cast(Of Object).Select(Function(o) CStr(o)).ToArray()
    End Function

    ''' <summary>
    ''' Runs action while a timer watches for modal windows over main: each one's caption is
    ''' recorded; the first is handed to answer, when given, and every other one is closed.
    ''' </summary>
    Function Answering(ByVal main As Form, ByVal action As Action, Optional ByVal answer As Action(Of Form) = Nothing) As List(Of String)
        Dim captions As New List(Of String)
        Dim t As New Timer With {.Interval = 200}
        AddHandler t.Tick,
            Sub()
                Dim open = Application.OpenForms.Cast(Of Form).FirstOrDefault(Function(o) o IsNot main AndAlso o.Visible)
                If open Is Nothing Then Return
                t.Stop()
                captions.Add(open.Text)
                If answer IsNot Nothing And captions.Count = 1 Then answer(open) Else open.Close()
                t.Start()
            End Sub
        t.Start()
        Try
            action()
        Finally
            t.Dispose()
        End Try
        Return captions
    End Function

    ' Types a path into a file dialog's name box and accepts it.
    Sub TypeAndAccept(ByVal dialog As Form, ByVal path As String)
        Dim nameBox = dialog.Controls.OfType(Of ComboBox).First(Function(c) c.DropDownStyle = ComboBoxStyle.DropDown)
        nameBox.Text = path
        dialog.AcceptButton.PerformClick()
    End Sub

    Function NewFolder() As String
        Dim path = IO.Path.Combine(IO.Path.GetTempPath(), IO.Path.GetRandomFileName())
        Directory.CreateDirectory(path)
        Return path
    End Function

End Module
