''' <summary>
''' One test a job of the main window, driven through its own controls and handlers.
''' </summary>
Public Class FormTests

    <Fact>
    Public Sub Start_OpensThreeTabsWithOneUnnamedMethod()
        Using f = Started()
            Assert.Equal(3, f.SetupTab.TabPages.Count)
            ' The method and argument lists each start with one empty placeholder item. The
            ' signature therefore shows a void return, an empty name and no arguments.
            Assert.Equal({""}, Items(f.Method_LBox))
            Assert.Equal({""}, Items(f.Arg_LBox))
            Assert.Equal("void = ()", f.PropertyMes2.Text)
            Assert.StartsWith("説明：", f.Explaination_Box.Text)
        End Using
    End Sub

    <Fact>
    Public Sub FieldHelp_FollowsTheClickedBox()
        Using f = Started()
            ' A TextBox click has no PerformClick, so OnClick is raised directly. PropertyMes1
            ' shows help for whichever box was clicked last.
            Raise(f.XtraName_Box, "OnClick", EventArgs.Empty)
            Assert.StartsWith("Xtraの名前", f.PropertyMes1.Text)
            Raise(f.HeadaInfo_Box, "OnClick", EventArgs.Empty)
            Assert.Contains("メソッドより前", f.PropertyMes1.Text)
            Raise(f.FootaInfo_Box, "OnClick", EventArgs.Empty)
            Assert.Contains("メソッドより後", f.PropertyMes1.Text)
        End Using
    End Sub

    <Fact>
    Public Sub AddMethod_NamesThePlaceholderThenAppendsAndSelects()
        Using f = Started()
            f.AddMethod_BT.PerformClick()
            ' The first click renames the empty placeholder rather than appending beside it.
            Assert.Equal({"MethodName1"}, Items(f.Method_LBox))
            f.AddMethod_BT.PerformClick()
            Assert.Equal({"MethodName1", "MethodName2"}, Items(f.Method_LBox))
            Assert.Equal(1, f.Method_LBox.SelectedIndex)
            ' The newly selected method shows its own argument list, which starts as the single
            ' empty placeholder.
            Assert.Equal({""}, Items(f.Arg_LBox))
            Assert.Equal("void = MethodName2()", f.PropertyMes2.Text)
        End Using
    End Sub

    <Fact>
    Public Sub DeleteMethod_RemovesTheSelectedThenClearsTheLastThenRefuses()
        Using f = Started()
            f.AddMethod_BT.PerformClick()
            f.AddMethod_BT.PerformClick()
            ClickItem(f.Method_LBox, 0)
            f.DeleteMethod_BT.PerformClick()
            Assert.Equal({"MethodName2"}, Items(f.Method_LBox))
            ' The deleted method's name is reported with "()" appended.
            Assert.Equal("MethodName1() を削除しました。", f.PropertyMes2.Text)
            f.DeleteMethod_BT.PerformClick()
            ' Deleting the only remaining method leaves the empty placeholder, not an empty list.
            Assert.Equal({""}, Items(f.Method_LBox))
            Assert.Equal("MethodName2() を削除しました。", f.PropertyMes2.Text)
            ' With only the placeholder left, delete changes nothing and reports that there is
            ' nothing to delete.
            f.DeleteMethod_BT.PerformClick()
            Assert.Equal({""}, Items(f.Method_LBox))
            Assert.Equal("削除するメソッドはありません。", f.PropertyMes2.Text)
        End Using
    End Sub

    <Fact>
    Public Sub SelectMethod_ShowsItsNameArgumentsAndSignature()
        Using f = Started()
            f.AddMethod_BT.PerformClick()
            f.AddMethod_BT.PerformClick()
            ' The return type and the added argument apply to the selected method, MethodName2.
            ' MethodName1 keeps void and its placeholder argument.
            f.RtrInt_RBT.PerformClick()
            f.AddArg_BT.PerformClick()
            ClickItem(f.Method_LBox, 0)
            Assert.Equal("MethodName1", f.MethodName_Box.Text)
            Assert.Equal({""}, Items(f.Arg_LBox))
            Assert.Equal("void = MethodName1()", f.PropertyMes2.Text)
            Assert.True(f.RtrVoid_RBT.Checked)
            ClickItem(f.Method_LBox, 1)
            ' The return radio buttons are reloaded from whichever method is clicked.
            Assert.True(f.RtrInt_RBT.Checked)
            Assert.Equal("MethodName2", f.MethodName_Box.Text)
            Assert.Equal({"ArgName1"}, Items(f.Arg_LBox))
            Assert.Equal("integer = MethodName2(ArgName1)", f.PropertyMes2.Text)
        End Using
    End Sub

    <Fact>
    Public Sub RenameMethod_ByTypingAfterAClickOrByRightClick()
        Using f = Started()
            f.AddMethod_BT.PerformClick()
            f.AddMethod_BT.PerformClick()
            ' TypeInto presses the left mouse button on the box first. After that press, each text
            ' change renames the selected list item at once.
            TypeInto(f.MethodName_Box, "Foo")
            Assert.Equal({"MethodName1", "Foo"}, Items(f.Method_LBox))
            Assert.Equal("void = Foo()", f.PropertyMes2.Text)
            ' Text set while the list has the focus marker is not written back until a right-click.
            ClickItem(f.Method_LBox, 0)
            f.MethodName_Box.Text = "Bar"
            Assert.Equal({"MethodName1", "Foo"}, Items(f.Method_LBox))
            ' A right mouse press on the box writes the pending text into the selected item.
            MouseDown(f.MethodName_Box, MouseButtons.Right)
            Assert.Equal({"Bar", "Foo"}, Items(f.Method_LBox))
            Assert.Equal("void = Bar()", f.PropertyMes2.Text)
        End Using
    End Sub

    <Fact>
    Public Sub ReturnType_SetsTheSelectedMethodsType()
        Using f = Started()
            f.AddMethod_BT.PerformClick()
            ' Each return radio button rewrites the selected method's type. The type shows as the
            ' word before "=" in the signature.
            f.RtrInt_RBT.PerformClick()
            Assert.Equal("integer = MethodName1()", f.PropertyMes2.Text)
            f.RtrStr_RBT.PerformClick()
            Assert.Equal("string = MethodName1()", f.PropertyMes2.Text)
            f.RtrVoid_RBT.PerformClick()
            Assert.Equal("void = MethodName1()", f.PropertyMes2.Text)
        End Using
    End Sub

    <Fact>
    Public Sub AddArgument_NamesThePlaceholderThenAppendsAndSelects()
        Using f = Started()
            f.AddMethod_BT.PerformClick()
            f.AddArg_BT.PerformClick()
            f.AddArg_BT.PerformClick()
            ' The first click names the placeholder argument and the second appends one. The
            ' signature joins arguments with a comma and a space.
            Assert.Equal({"ArgName1", "ArgName2"}, Items(f.Arg_LBox))
            Assert.Equal(1, f.Arg_LBox.SelectedIndex)
            Assert.Equal("void = MethodName1(ArgName1, ArgName2)", f.PropertyMes2.Text)
        End Using
    End Sub

    <Fact>
    Public Sub DeleteArgument_RemovesTheSelectedThenClearsTheLastThenRefuses()
        Using f = Started()
            f.AddMethod_BT.PerformClick()
            f.AddArg_BT.PerformClick()
            f.AddArg_BT.PerformClick()
            ClickItem(f.Arg_LBox, 0)
            f.DeleteArg_BT.PerformClick()
            Assert.Equal({"ArgName2"}, Items(f.Arg_LBox))
            ' Argument deletions are reported without "()", unlike method deletions.
            Assert.Equal("ArgName1 を削除しました。", f.PropertyMes2.Text)
            f.DeleteArg_BT.PerformClick()
            ' Deleting the last argument leaves the placeholder. A further delete is refused with
            ' its own message.
            Assert.Equal({""}, Items(f.Arg_LBox))
            Assert.Equal("ArgName2 を削除しました。", f.PropertyMes2.Text)
            f.DeleteArg_BT.PerformClick()
            Assert.Equal({""}, Items(f.Arg_LBox))
            Assert.Equal("削除する引数はありません。", f.PropertyMes2.Text)
        End Using
    End Sub

    <Fact>
    Public Sub SelectArgument_ShowsItsNameAndType()
        Using f = Started()
            f.AddMethod_BT.PerformClick()
            f.AddArg_BT.PerformClick()
            f.AddArg_BT.PerformClick()
            ' After the second AddArg, ArgName2 is selected, so only ArgName2 becomes a string.
            f.ArgStr_RBT.PerformClick()
            ClickItem(f.Arg_LBox, 0)
            Assert.Equal("ArgName1", f.ArgName_Box.Text)
            ' ArgName1 was never changed and shows the default integer type.
            Assert.True(f.ArgInt_RBT.Checked)
            ClickItem(f.Arg_LBox, 1)
            Assert.True(f.ArgStr_RBT.Checked)
        End Using
    End Sub

    <Fact>
    Public Sub RenameArgument_ByTypingAfterAClickOrByRightClick()
        Using f = Started()
            f.AddMethod_BT.PerformClick()
            f.AddArg_BT.PerformClick()
            f.AddArg_BT.PerformClick()
            ' Argument renaming follows the same rule as methods: typing after a left press
            ' renames at once. Text set after a list click waits for a right press.
            TypeInto(f.ArgName_Box, "x")
            Assert.Equal({"ArgName1", "x"}, Items(f.Arg_LBox))
            Assert.Equal("void = MethodName1(ArgName1, x)", f.PropertyMes2.Text)
            ClickItem(f.Arg_LBox, 0)
            f.ArgName_Box.Text = "s"
            Assert.Equal({"ArgName1", "x"}, Items(f.Arg_LBox))
            MouseDown(f.ArgName_Box, MouseButtons.Right)
            Assert.Equal({"s", "x"}, Items(f.Arg_LBox))
            Assert.Equal("void = MethodName1(s, x)", f.PropertyMes2.Text)
        End Using
    End Sub

    <Fact>
    Public Sub ArgumentType_IsSavedWithTheSelectedArgument()
        Dim path = IO.Path.Combine(NewFolder(), "types.txt")
        Using f = Started()
            f.AddMethod_BT.PerformClick()
            f.AddArg_BT.PerformClick()
            f.AddArg_BT.PerformClick()
            f.ArgStr_RBT.PerformClick()
            ClickItem(f.Arg_LBox, 0)
            ' Clicking string and then integer on ArgName1 leaves it integer. ArgName2 keeps
            ' string from before the list click.
            f.ArgStr_RBT.PerformClick()
            f.ArgInt_RBT.PerformClick()
            Answering(f, Sub() f.Menu_RecipeSaveAs.PerformClick(), Sub(d) TypeAndAccept(d, path))
        End Using
        ' Each method is saved on one line as name:return, followed by a comma-separated name:type
        ' for each argument.
        Assert.Contains("MethodName1:void,ArgName1:integer,ArgName2:string", File.ReadAllLines(path))
    End Sub

    <Fact>
    Public Sub TabClick_SelectsTheFirstMethodAndArgument()
        Using f = Started()
            f.AddMethod_BT.PerformClick()
            f.AddMethod_BT.PerformClick()
            f.AddArg_BT.PerformClick()
            f.AddArg_BT.PerformClick()
            ' Clicking the tab control reselects index 0 in both lists and loads the first method
            ' into the boxes. MethodName1 has only its placeholder argument, so its signature
            ' shows "()".
            Raise(f.SetupTab, "OnClick", EventArgs.Empty)
            Assert.Equal(0, f.Method_LBox.SelectedIndex)
            Assert.Equal(0, f.Arg_LBox.SelectedIndex)
            Assert.Equal("MethodName1", f.MethodName_Box.Text)
            Assert.Equal("void = MethodName1()", f.PropertyMes2.Text)
        End Using
    End Sub

    <Fact>
    Public Sub Save_AsksForAFileFirstThenOverwritesIt()
        Dim path = IO.Path.Combine(NewFolder(), "recipe.txt")
        Using f = Started()
            f.XtraName_Box.Text = "First"
            ' With no file remembered yet, Save opens a file dialog, which is answered with the
            ' path.
            Answering(f, Sub() f.Menu_RecipeSave.PerformClick(), Sub(d) TypeAndAccept(d, path))
            Assert.Equal("新規に保存しました。", f.PropertyMes1.Text)
            Assert.Contains("First", File.ReadAllLines(path))
            f.XtraName_Box.Text = "Second"
            ' The second Save opens no window and rewrites the same file. The earlier name is then
            ' gone from it.
            Assert.Empty(Answering(f, Sub() f.Menu_RecipeSave.PerformClick()))
            Assert.Equal("上書き保存しました。", f.PropertyMes1.Text)
            Assert.Contains("Second", File.ReadAllLines(path))
            Assert.DoesNotContain("First", File.ReadAllLines(path))
        End Using
    End Sub

    <Fact>
    Public Sub SaveAs_WritesTheRecipeToTheChosenFile()
        Dim path = IO.Path.Combine(NewFolder(), "copy.txt")
        Using f = Started()
            f.AddMethod_BT.PerformClick()
            Answering(f, Sub() f.Menu_RecipeSaveAs.PerformClick(), Sub(d) TypeAndAccept(d, path))
            Assert.Equal("新規に保存しました。", f.PropertyMes1.Text)
        End Using
        ' Each section is a starred header, then its text, then a blank line. An empty box
        ' therefore gives two empty lines. A method with only its placeholder argument is saved
        ' with an empty argument name of default type integer.
        Assert.Equal({"*XtraName*", "", "", "*XtraHeadaInfo*", "", "", "*XtraFootaInfo*", "", "",
                      "*MakeFileDirectryPath*", "", "", "*MethodList*", "MethodName1:void,:integer"},
                     File.ReadAllLines(path))
    End Sub

    <Fact>
    Public Sub Open_RestoresWhatSaveWrote()
        Dim path = IO.Path.Combine(NewFolder(), "round.txt")
        Using f = Started()
            f.XtraName_Box.Text = "Sample"
            ' A multi-line header must come back as the same separate lines.
            f.HeadaInfo_Box.Text = "head 1" & vbCrLf & "head 2"
            f.FootaInfo_Box.Text = "foot"
            f.SaveDirectry_Box.Text = ".\out\"
            f.AddMethod_BT.PerformClick()
            f.RtrStr_RBT.PerformClick()
            f.AddMethod_BT.PerformClick()
            f.AddArg_BT.PerformClick()
            f.AddArg_BT.PerformClick()
            f.ArgStr_RBT.PerformClick()
            ' Cancelling the open dialog leaves the list as it was.
            Answering(f, Sub() f.Menu_RecipeFileOpen.PerformClick())
            Assert.Equal({"MethodName1", "MethodName2"}, Items(f.Method_LBox))
            Answering(f, Sub() f.Menu_RecipeSaveAs.PerformClick(), Sub(d) TypeAndAccept(d, path))
        End Using
        Using f = Started()
            Answering(f, Sub() f.Menu_RecipeFileOpen.PerformClick(), Sub(d) TypeAndAccept(d, path))
            Assert.Equal("Sample", f.XtraName_Box.Text)
            Assert.Equal({"head 1", "head 2"}, f.HeadaInfo_Box.Lines)
            Assert.Equal({"foot"}, f.FootaInfo_Box.Lines)
            Assert.Equal(".\out\", f.SaveDirectry_Box.Text)
            Assert.Equal({"MethodName1", "MethodName2"}, Items(f.Method_LBox))
            ' After opening, the first method is selected and its return type is restored.
            Assert.Equal("string = MethodName1()", f.PropertyMes2.Text)
            ClickItem(f.Method_LBox, 1)
            Assert.Equal("void = MethodName2(ArgName1, ArgName2)", f.PropertyMes2.Text)
            ' Saving again now overwrites the opened file without a dialog.
            Assert.Empty(Answering(f, Sub() f.Menu_RecipeSave.PerformClick()))
            Assert.Contains("MethodName2:void,ArgName1:integer,ArgName2:string", File.ReadAllLines(path))
            ' A text with no method list opens with the unnamed method.
            File.WriteAllLines(path, {"*XtraName*", "Plain"})
            Answering(f, Sub() f.Menu_RecipeFileOpen.PerformClick(), Sub(d) TypeAndAccept(d, path))
            Assert.Equal("Plain", f.XtraName_Box.Text)
            Assert.Equal({""}, Items(f.Method_LBox))
            Assert.Equal("void = ()", f.PropertyMes2.Text)
        End Using
    End Sub

    <Fact>
    Public Sub About_ShowsTheVersionMessage()
        Using f = Started()
            ' About opens exactly one modal window with this caption, which Answering then closes.
            Assert.Equal({"XtraRecipeについて"}, Answering(f, Sub() f.AboutXtraRecipe.PerformClick()))
        End Using
    End Sub

    <Fact>
    Public Sub Quit_EndsTheProgramsMessageLoop()
        ' The form is not shown through Started, because Application.Run must own it and its
        ' message loop.
        Dim f As New XtraRecipe_Form
        Dim t As New Timer With {.Interval = 200}
        AddHandler t.Tick, Sub()
                               ' The timer stops before clicking, so the quit item is clicked only
                               ' once, from inside the running loop.
                               t.Stop()
                               f.Menu_AppQuit.PerformClick()
                           End Sub
        t.Start()
        Application.Run(f)
        ' Run has returned, so the loop ended, and the form was disposed with it.
        Assert.True(f.IsDisposed)
    End Sub

End Class
