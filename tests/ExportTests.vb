''' <summary>
''' Job 18: writing the Xtra's sources from the shipped templates.
''' </summary>
Public Class ExportTests

    ' Foo returns integer and takes integer x and string s; Bar returns string and takes nothing.
    Private Shared Function WithTwoMethods() As XtraRecipe_Form
        ' Started puts the method tab in front so these controls can be clicked. The first
        ' AddMethod click names the empty placeholder, so Foo is method one and gets an integer
        ' return. The first AddArg likewise names its placeholder, which is then typed as x and
        ' keeps the default integer type. The second AddArg appends s and selects it, so ArgStr
        ' makes only s a string. The second AddMethod appends and selects Bar with a fresh
        ' argument list, and RtrStr sets Bar's return.
        Dim f = Started()
        f.XtraName_Box.Text = "Sample"
        f.AddMethod_BT.PerformClick()
        TypeInto(f.MethodName_Box, "Foo")
        f.RtrInt_RBT.PerformClick()
        f.AddArg_BT.PerformClick()
        TypeInto(f.ArgName_Box, "x")
        f.AddArg_BT.PerformClick()
        TypeInto(f.ArgName_Box, "s")
        f.ArgStr_RBT.PerformClick()
        f.AddMethod_BT.PerformClick()
        TypeInto(f.MethodName_Box, "Bar")
        f.RtrStr_RBT.PerformClick()
        Return f
    End Function

    ''' <summary>
    ''' With no answer given, Answering closes every modal window the click opens and returns their
    ''' captions in order of appearance.
    ''' </summary>
    Private Shared Function Export(ByVal f As XtraRecipe_Form) As List(Of String)
        Return Answering(f, Sub() f.Menu_MakeSource.PerformClick())
    End Function

    <Fact>
    Public Sub Export_WritesTheFourSourcesFromTheTemplates()
        ' keep.txt makes the target a folder that already holds a file; the next test covers the
        ' empty folder.
        Dim folder = NewFolder()
        File.WriteAllText(IO.Path.Combine(folder, "keep.txt"), "")
        Using f = WithTwoMethods()
            f.SaveDirectry_Box.Text = folder
            ' Exactly one modal window, the completion message, must open. The form is disposed
            ' before the files are read.
            Assert.Equal({"書き出し完了の確認"}, Export(f))
        End Using
        ' The header gets one EXTERN_DEFINE_METHOD line per method, in the order the methods were
        ' added.
        Dim h = File.ReadAllLines(IO.Path.Combine(folder, "XtraRecipe.h"))
        Assert.Contains("    EXTERN_DEFINE_METHOD(MoaError, Foo, (PMoaMmCallInfo))", h)
        Assert.Contains("    EXTERN_DEFINE_METHOD(MoaError, Bar, (PMoaMmCallInfo))", h)
        Dim cpp = File.ReadAllLines(IO.Path.Combine(folder, "XtraRecipe.cpp"))
        ' The line is found by exact match with the Xtra name Sample written in. The line before
        ' it must be the array declaration, so the template's surrounding lines have to stay in
        ' order.
        Dim versionAt = Array.IndexOf(cpp, """xtra Sample       -- XDK version %s.%s.%s.r%s\n\n"";")
        Assert.Equal("static char versionFormat[] =", cpp(versionAt - 1))
        ' Each message-table entry starts with "object me" and then adds "type name" for each
        ' argument in order. Bar has no arguments, so its entry stops at "object me".
        Assert.Contains("          ""Foo object me, integer x, string s\n""", cpp)
        Assert.Contains("          ""Bar object me\n""", cpp)
        Assert.Contains("     m_Foo,", cpp)
        Assert.Contains("          case m_Bar:", cpp)
        Assert.Contains("STDMETHODIMP XtraRecipe_IMoaMmXScript::Foo (PMoaMmCallInfo pCall)", cpp)
        ' Foo returns an integer, so returnValue is assigned from C_Foo's result. Bar returns a
        ' string, so returnValue is passed into C_Bar instead.
        Assert.Contains("          returnValue = C_Foo( x , s );", cpp)
        Assert.Contains("          C_Bar( returnValue );", cpp)
        Assert.Contains("    DllGetClassObject   PRIVATE", File.ReadAllLines(IO.Path.Combine(folder, "XtraRecipe.def")))
        Dim yourCode = File.ReadAllLines(IO.Path.Combine(folder, "YourCode.h"))
        ' integer maps to long and string to char *. A string return becomes a void function
        ' taking char *returnValue, which matches the call written into the .cpp file.
        Assert.Contains("long C_Foo( long x , char *s );", yourCode)
        Assert.Contains("void C_Bar( char *returnValue );", yourCode)
    End Sub

    <Fact>
    Public Sub Export_ToAnEmptyFolderWritesTheFourFiles()
        ' The folder stays empty. On Mono, DirStandIn answers "." for it, so the export does not
        ' take it for a missing folder.
        Dim folder = NewFolder()
        Using f = WithTwoMethods()
            f.SaveDirectry_Box.Text = folder
            Assert.Equal({"書き出し完了の確認"}, Export(f))
        End Using
        ' Exactly these four files are written. Ordinal sorting keeps the comparison independent
        ' of the order GetFiles returns.
        Assert.Equal({"XtraRecipe.cpp", "XtraRecipe.def", "XtraRecipe.h", "YourCode.h"},
                     Directory.GetFiles(folder).Select(Function(p) IO.Path.GetFileName(p)).OrderBy(Function(n) n, StringComparer.Ordinal))
    End Sub

    <Fact>
    Public Sub ChooseOutputFolder_PutsTheAcceptedFolderWithABackslashInTheBox()
        Using f = Started()
            ' The output-folder button sits on the SaveConfig tab, so that tab is brought to the
            ' front before clicking.
            f.SetupTab.SelectedTab = f.SaveConfig
            Answering(f, Sub() f.SaveDirectry_BT.PerformClick(),
                      Sub(d)
                          Dim tree = d.Controls.OfType(Of TreeView).First()
                          ' The child of the tree's first root node whose text is Personal is
                          ' selected, then the dialog is accepted.
                          tree.SelectedNode = tree.Nodes(0).Nodes.Cast(Of TreeNode).First(Function(n) n.Text = "Personal")
                          d.AcceptButton.PerformClick()
                      End Sub)
            ' The chosen folder's path is stored with a trailing backslash appended.
            Assert.Equal(Environment.GetFolderPath(Environment.SpecialFolder.Personal) & "\", f.SaveDirectry_Box.Text)
        End Using
    End Sub

    <Fact>
    Public Sub Export_ToAMissingFolderShowsTheErrorAndWritesNothing()
        Dim folder = NewFolder()
        Using f = WithTwoMethods()
            ' The target lies inside a fresh empty folder and does not exist.
            f.SaveDirectry_Box.Text = IO.Path.Combine(folder, "missing")
            Assert.Equal({"書き出しエラー"}, Export(f))
        End Using
        ' After the single error window, nothing has been created, not even the missing folder
        ' itself.
        Assert.Empty(Directory.GetFileSystemEntries(folder))
    End Sub

    <Fact>
    Public Sub Export_DotPathIsTakenFromTheProgramsFolder()
        Dim name = IO.Path.GetRandomFileName()
        Dim folder = IO.Path.Combine(Environment.CurrentDirectory, name)
        Directory.CreateDirectory(folder)
        File.WriteAllText(IO.Path.Combine(folder, "keep.txt"), "")
        Try
            Using f = WithTwoMethods()
                ' The box holds a relative path, which must resolve against the folder current
                ' when the test starts.
                f.SaveDirectry_Box.Text = ".\" & name
                Assert.Equal({"書き出し完了の確認"}, Export(f))
                ' A Windows file dialog moves the current folder to the recipe's folder; after an
                ' open there, "." still means the program's folder.
                Dim recipe = IO.Path.Combine(NewFolder(), "recipe.txt")
                Answering(f, Sub() f.Menu_RecipeSaveAs.PerformClick(), Sub(d) TypeAndAccept(d, recipe))
                ' YourCode.h is deleted so the second export can be seen to rewrite it in the same
                ' folder.
                File.Delete(IO.Path.Combine(folder, "YourCode.h"))
                Environment.CurrentDirectory = IO.Path.GetDirectoryName(recipe)
                Answering(f, Sub() f.Menu_RecipeFileOpen.PerformClick(), Sub(d) TypeAndAccept(d, recipe))
                Assert.Equal({"書き出し完了の確認"}, Export(f))
            End Using
            Assert.True(File.Exists(IO.Path.Combine(folder, "YourCode.h")))
        Finally
            ' The current folder is restored to the test's starting folder before the output
            ' folder is removed recursively.
            Environment.CurrentDirectory = IO.Path.GetDirectoryName(folder)
            Directory.Delete(folder, True)
        End Try
    End Sub

End Class
