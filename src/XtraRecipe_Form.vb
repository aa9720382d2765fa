''' <summary>
''' Lets the user build a recipe of Xtra methods, each with a name, a return type and typed
''' arguments, save it as a tagged text file, and generate C++ source files from templates. Every
''' handler works on the shared gMethodNum array and on the selected method and argument indexes.
''' Most edits change gMethodNum first, then refresh the method list, the argument list, the radio
''' buttons and the signature label in that order, because each refresh reads the selection the one
''' before it set. Opening a file resets the form with c_PreInitialize and then parses the text
''' through a hidden text box in c_DecodeXtraData, while saving builds the text with
''' c_EncodeXtraData. c_Encode_CFiles reads templates from the XtraRecipe_temp folder under
''' gApplicationPath, fills their marker lines from gMethodNum and the info boxes, and writes four
''' files into the chosen folder.
''' </summary>
Public Class XtraRecipe_Form

    Public Sub New()
        MyBase.New()

        '
        ' Windows フォーム デザイナ サポートに必要です。
        '
        InitializeComponent()
    End Sub

#Region " ユーザーの変数・定数宣言 "

    '==================================================================================
    ' このフォームのグローバル変数の宣言がここに入ります。
    '==================================================================================
    Dim gXtraName = "*XtraName*" & vbCrLf
    ''' <summary>
    ''' Together with gXtraName above, these hold the section text last built by c_EncodeXtraData,
    ''' which replaces their starting values on every save; no other method reads them.
    ''' </summary>
    Dim gXtraHeadaInfo = "*XtraHeadaInfo*" & vbCrLf
    Dim gXtraFootaInfo = "*XtraName*" & vbCrLf
    ''' <summary>
    ''' Ends in a backslash so that file and folder names can be appended to it directly.
    ''' </summary>
    Dim gApplicationPath
    ''' <summary>
    ''' Set by the browse button and by Menu_MakeSource_Click, and read by c_Encode_CFiles; a folder
    ''' picked in the dialog gets a trailing backslash added.
    ''' </summary>
    Dim gSaveDirectry                   ' Xtra書き出し先のフォルダ
    ''' <summary>
    ''' Empty means the recipe has no file yet, which makes Save ask for a name; open, save and
    ''' save-as all set it to the last file used.
    ''' </summary>
    Dim gRecipeFilePath = ""            ' RecipeFile保存場所
    Dim gC_h_temp                       ' Xtra書き出し用　雛形データ
    Dim gC_cpp_temp1                    ' Xtra書き出し用　雛形データ
    Dim gC_cpp_temp2                    ' Xtra書き出し用　雛形データ
    Dim gC_cpp_temp3                    ' Xtra書き出し用　雛形データ

    ''' <summary>
    ''' Each element is one method: entry 0 is a two-item array {name, return type} and entries 1
    ''' onward are {argument name, argument type}. Every method keeps at least one argument entry,
    ''' and an entry with an empty name is a placeholder meaning "no arguments". A single method
    ''' with an empty name stands for an empty list. Return types are "void", "integer" or "string";
    ''' argument types are "integer" or "string".
    ''' </summary>
    Dim gMethodNum(0) As Object         'メソッド名、各引数の配列
    ''' <summary>
    ''' These counters are fields, so every method that loops over i, ii, iii or temp shares them;
    ''' the methods here call the list and label helpers, which also use i and temp, only after
    ''' their own loops have finished.
    ''' </summary>
    Dim i, ii, iii, temp                'カウンター
    ''' <summary>
    ''' Index into gMethodNum, which is also the index into Method_LBox because that list is rebuilt
    ''' in the same order.
    ''' </summary>
    Dim gSelectedMethod = 0             'どのメソッドが選択されているか
    ''' <summary>
    ''' Index into Arg_LBox; the matching entry in the method array is gSelectedArg + 1, because
    ''' entry 0 is the method header.
    ''' </summary>
    Dim gSelectedArg = 0                'どの引数が選択されているか
    ''' <summary>
    ''' Buttons and lists store their own tag here, and the name boxes store theirs on mouse down.
    ''' The TextChanged handlers write back only when their own tag is set, so text put into a name
    ''' box by a refresh from another handler is not copied into gMethodNum.
    ''' </summary>
    Dim gCurrentFocusBox As Object      '各テキストボックスは一度のイベントで２回呼ばれてしまう(バグ?)
                                        '同じ動作を避けるため「今、どのオブジェクトにフォーカスが
                                        'あたっているか」を記録するために使用する変数
#End Region

#Region " メニューバー関連 "

    ' XtraRecipeファイルを開く
    Private Sub Menu_RecipeFileOpen_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Menu_RecipeFileOpen.Click
        Dim filePath            ' 指定されたファイルパス
        Dim fileNum             ' ファイルのハンドル
        Dim tempText            ' 入力された文字
        Dim inputText As String ' 入力された全体の文字

        OpenFileDLG.Filter = "XtraRecipeファイル *.txt|*.txt"
        ' Cancelling returns before c_PreInitialize, so the current recipe stays as it is.
        If OpenFileDLG.ShowDialog() = Windows.Forms.DialogResult.OK Then
            filePath = OpenFileDLG.FileName
            inputText = ""

            ' Reads the file line by line and rejoins the lines with CRLF, so every line ends with
            ' a line break, including the last.
            fileNum = FreeFile()
            FileOpen(fileNum, filePath, OpenMode.Input)
            While Not EOF(fileNum)
                tempText = LineInput(fileNum)
                inputText = inputText & tempText & vbCrLf
            End While
            FileClose(fileNum)
        Else
            Exit Sub
        End If
        '初期設定
        c_PreInitialize()

        ' c_PreInitialize has just put a fresh placeholder in slot 0, which the decoder keeps when
        ' the file has no method list; the hidden box is used only to split the text into lines.
        HidenText_Box.Text = inputText
        c_DecodeXtraData()
        ' Remembering the path makes a later Save overwrite this file without showing a dialog.
        gRecipeFilePath = filePath
    End Sub

    ' recipeFileを保存
    Private Sub Menu_RecipeSave_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Menu_RecipeSave.Click
        Dim printText As String = ""    ' プリントするText
        Dim saveFilePath                ' 指定されたファイルパス

        SaveFileDLG.Filter = "XtraRecipeファイル *.txt|*.txt"
        ' The text is built before any dialog is shown, so a cancelled dialog simply drops it.
        printText = c_EncodeXtraData()      ' 書き出しデータの生成

        ' 新規に保存
        ' ファイルを保存
        If gRecipeFilePath = "" Then
            ' The first save of an unnamed recipe behaves like Save As and asks before overwriting
            ' an existing file.
            SaveFileDLG.OverwritePrompt = True
            If SaveFileDLG.ShowDialog() = Windows.Forms.DialogResult.OK Then
                ' データをファイルに保存
                Dim fileNum = FreeFile()
                saveFilePath = SaveFileDLG.FileName
                ' OpenMode.Output replaces any earlier content, and Print writes the text as it
                ' is, with no line break added.
                FileOpen(fileNum, saveFilePath, OpenMode.Output)
                Print(fileNum, printText)
                FileClose(fileNum)

                PropertyMes1.Text = "新規に保存しました。"
                gRecipeFilePath = saveFilePath
            End If
            ' 上書き保存	(「書き出し設定」も保存する)
        Else
            SaveFileDLG.OverwritePrompt = False
            ' Later saves write straight to the remembered path without asking.
            Dim fileNum = FreeFile()
            saveFilePath = gRecipeFilePath
            FileOpen(fileNum, saveFilePath, OpenMode.Output)
            Print(fileNum, printText)
            FileClose(fileNum)
            PropertyMes1.Text = "上書き保存しました。"
            gRecipeFilePath = saveFilePath
        End If
    End Sub

    ' XtraRecipeファイルを名前をつけて保存
    Private Sub Menu_RecipeSaveAs_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles Menu_RecipeSaveAs.Click
        Dim printText As String = ""    ' プリントするText
        Dim saveFilePath                ' 指定されたファイルパス

        SaveFileDLG.Filter = "XtraRecipeファイル *.txt|*.txt"
        printText = c_EncodeXtraData()      ' 書き出しデータの生成

        ' 新規に保存
        ' ファイルを保存
        SaveFileDLG.OverwritePrompt = True
        ' On OK the new path becomes the target of later plain saves; on cancel the old path
        ' stays.
        If SaveFileDLG.ShowDialog() = Windows.Forms.DialogResult.OK Then
            ' データをファイルに保存
            Dim fileNum = FreeFile()
            saveFilePath = SaveFileDLG.FileName
            FileOpen(fileNum, saveFilePath, OpenMode.Output)
            Print(fileNum, printText)
            FileClose(fileNum)

            PropertyMes1.Text = "新規に保存しました。"
            gRecipeFilePath = saveFilePath
        End If
    End Sub

#End Region

#Region " フォームのコントロール関連 "

    '書き出し設定の「参照ボタン」で呼ばれる関数
    Private Sub SaveDirectry_BT_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles SaveDirectry_BT.Click
        Dim f As New FolderSelectDLG
        gSaveDirectry = f.BrowseDialog("ソースファイルの書き出し先フォルダの選択", Me)
        ' An empty result leaves the box as it was; a chosen folder gets a trailing backslash
        ' before it is shown.
        If gSaveDirectry <> "" Then
            gSaveDirectry = gSaveDirectry & "\"
            SaveDirectry_Box.Text = gSaveDirectry
        End If
    End Sub

    'メニューバーの「Xtraソース書き出し」で呼ばれる関数ソースファイルを書き出す
    Private Sub Menu_MakeSource_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles Menu_MakeSource.Click
        ' Text typed in the box wins, including a relative path that starts with "."; the folder
        ' dialog appears only when the box is empty, and a folder picked there is used for this
        ' export without being put into the box.
        gSaveDirectry = SaveDirectry_Box.Text
        If (gSaveDirectry <> "") Then
            c_Encode_CFiles()
        Else
            'gSaveDirectryが設定されてないときはディレクトリ選択ダイアログを呼ぶ
            Dim f As New FolderSelectDLG
            gSaveDirectry = f.BrowseDialog("ソースを保存するフォルダの選択", Me)
            If gSaveDirectry <> "" Then
                gSaveDirectry = gSaveDirectry & "\"
                c_Encode_CFiles()
            End If
        End If
    End Sub

    ' ヘルプを表示
    Private Sub XtraName_Box_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles XtraName_Box.Click
        ' These three click handlers only show help text in the status label and change no recipe
        ' data.
        PropertyMes1.Text = "Xtraの名前を入れます。Directorのinterface()で表示されます。"
    End Sub

    ' ヘルプを表示
    Private Sub HeadaInfo_Box_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles HeadaInfo_Box.Click
        PropertyMes1.Text = "Xtraの情報を入れます。Directorのinterface()でメソッドより前に表示されます。"
    End Sub

    ' ヘルプを表示
    Private Sub FootaInfo_Box_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles FootaInfo_Box.Click
        PropertyMes1.Text = "Xtraの情報を入れます。Directorのinterface()でメソッドより後に表示されます。"
    End Sub

    ' タブ上でマウス・クリックしたときに呼ばれる
    Private Sub SetupTab_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles SetupTab.Click
        ' Moves the view back to the first method and its first argument. The method list update
        ' runs first because it sets gSelectedMethod, which the later calls read.
        c_UpdateMethod_LBox(0)
        c_UpdateArg_LBox(0, 0)
        c_UpdateRtrRBT()
        c_UpdateArgRBT()
        c_MethodParamPut()
    End Sub

#End Region

#Region " MethodTab関連 "

    ' メソッドの追加ボタンを押したときに呼ばれる
    Private Sub AddMethod_BT_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles AddMethod_BT.Click
        ' Marking the button stops MethodName_Box_TextChanged from writing back the name that
        ' c_UpdateMethod_LBox puts into the box.
        gCurrentFocusBox = "M_AddBOX"

        Dim AA(1), BB(1), CC(1)

        temp = gMethodNum.Length
        ' An unnamed single method is the empty-list placeholder, so it is replaced rather than
        ' kept. For example, on a fresh form temp becomes 0 and the new method goes into slot 0 as
        ' MethodName1.
        If (temp = 1) And (gMethodNum(0)(0)(0) = "") Then   ' 配列に一つしかない時で、まだ編集してないとき
            temp = 0
        End If
        ' Otherwise the array grows by one; with two methods, temp is 2, the array gets three
        ' entries and the new one is named MethodName3.
        ReDim Preserve gMethodNum(temp)
        AA(0) = "MethodName" & (temp + 1)
        AA(1) = "void"
        BB(0) = ""
        BB(1) = "integer"
        CC(0) = AA
        CC(1) = BB
        ' Every new method starts with return type void and one unnamed integer placeholder
        ' argument, so argument index 0 is always valid for it.
        gMethodNum(temp) = CC
        ' Selects the new method and its placeholder argument, then syncs the radio buttons and
        ' the signature label to it.
        c_UpdateMethod_LBox(temp)
        c_UpdateArg_LBox(temp, 0)
        c_UpdateRtrRBT()
        c_UpdateArgRBT()
        c_MethodParamPut()
    End Sub

    ' メソッド削除ボタンを押したときに呼ばれる
    Private Sub DeleteMethod_BT_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles DeleteMethod_BT.Click
        gCurrentFocusBox = "M_DelBOX"

        Dim AA(0)
        Dim delMessage
        Dim count
        Dim size

        ' Copies every method except the selected one into AA. When only one method is left it is
        ' never removed; only its name is cleared.
        temp = gMethodNum.Length
        count = 0
        For i = 0 To temp - 1
            If (i <> gSelectedMethod) And (temp > 1) Then                       ' 削除する候補以外だけ追加
                ReDim Preserve AA(count)
                AA(count) = gMethodNum(i)
                count = count + 1
            Else
                ' With one method left, clearing its name turns it back into the empty-list
                ' placeholder while it keeps its return type and arguments.
                If (temp = 1) And (gMethodNum(0)(0)(0) <> "") Then              ' 残り１個で名前があるとき
                    delMessage = gMethodNum(0)(0)(0) & "() を削除しました。"
                    gMethodNum(0)(0)(0) = ""                                    ' 最後の１個は名前だけ消す
                    AA(0) = gMethodNum(0)
                Else
                    If (temp = 1) And (gMethodNum(0)(0)(0) = "") Then           ' 残り１個で名前が空のとき
                        delMessage = "削除するメソッドはありません。"
                        AA(0) = gMethodNum(0)
                    Else
                        ' With more than one method, this branch is reached only for the selected
                        ' index, so only its name goes into the message.
                        delMessage = gMethodNum(i)(0)(0) & "() を削除しました。"
                    End If
                End If
            End If
        Next
        ' The survivors replace gMethodNum and the selection moves to the last method; for
        ' example, deleting the second of three methods leaves two and shows index 1, which is the
        ' former third.
        size = AA.Length
        ReDim gMethodNum(size - 1)
        For i = 0 To size - 1
            gMethodNum(i) = AA(i)
        Next
        c_UpdateMethod_LBox(size - 1)
        c_UpdateArg_LBox(size - 1, 0)
        c_UpdateRtrRBT()
        c_UpdateArgRBT()
        ' The outcome message goes into the label that c_MethodParamPut uses for the signature.
        PropertyMes2.Text = delMessage
    End Sub

    ' メソッドリストをクリックしたときに呼ばれる
    Private Sub Method_LBox_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Method_LBox.Click
        gCurrentFocusBox = "M_LBOX"
        ' SelectedIndex is -1 when the click lands below the last item, and that case is ignored.
        gSelectedMethod = Method_LBox.SelectedIndex
        If gSelectedMethod >= 0 Then
            c_UpdateMethod_LBox(gSelectedMethod)
            c_UpdateArg_LBox(gSelectedMethod, 0)
            c_UpdateRtrRBT()
            c_UpdateArgRBT()
            c_MethodParamPut()
        End If
    End Sub

    ' メソッド名のボックスに右クリックしたときに呼ばれる
    Private Sub MethodName_Box_MouseDown(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles MethodName_Box.MouseDown
        gCurrentFocusBox = "M_NameBOX"
        ' Any mouse down marks the box, so later typing is written back; a right click also
        ' commits the current text at once.
        If e.Button = System.Windows.Forms.MouseButtons.Right Then
            gMethodNum(gSelectedMethod)(0)(0) = MethodName_Box.Text
            c_UpdateMethod_LBox(gSelectedMethod)
            c_MethodParamPut()
        End If
    End Sub

    ' メソッド名ボックスのテキストが変わったときに呼ばれる（方向キーでカーソルを上下したとき）
    Private Sub MethodName_Box_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles MethodName_Box.TextChanged
        ' While the tag matches, every keystroke renames the method and rebuilds the list, so the
        ' list follows the typing.
        If gCurrentFocusBox = "M_NameBOX" Then
            gMethodNum(gSelectedMethod)(0)(0) = MethodName_Box.Text
            c_UpdateMethod_LBox(gSelectedMethod)
            c_MethodParamPut()
        End If
    End Sub

#End Region

#Region " ArgTab_関連 "

    ' 引数の追加ボタンを押したときに呼ばれる
    Private Sub AddArg_BT_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles AddArg_BT.Click
        gCurrentFocusBox = "A_AddBOX"

        Dim AA(1)
        ' The method array is taken out, grown and stored back, because ReDim Preserve makes a new
        ' array that gMethodNum would not otherwise see.
        Dim methodArray = gMethodNum(gSelectedMethod)

        temp = methodArray.length
        ' A header plus one unnamed argument is a method with no arguments, so the new argument
        ' replaces that placeholder at index 1.
        If (temp = 2) And (methodArray(1)(0) = "") Then           ' 配列に一つしかない時で、まだ編集してないとき
            temp = temp - 1
        End If
        ReDim Preserve methodArray(temp)
        ' Argument names count from 1: the first real argument is ArgName1, and with two arguments
        ' already (length 3) the new one is ArgName3.
        AA(0) = "ArgName" & temp
        AA(1) = "integer"
        methodArray(temp) = AA
        gMethodNum(gSelectedMethod) = methodArray
        ' temp - 1 turns the index in the method array into the list index, so the argument just
        ' added is selected.
        c_UpdateArg_LBox(gSelectedMethod, temp - 1)
        c_UpdateArgRBT()
        c_MethodParamPut()
    End Sub

    ' 引数の削除ボタンを押したときに呼ばれる
    Private Sub DeleteArg_BT_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles DeleteArg_BT.Click
        gCurrentFocusBox = "A_DelBOX"

        Dim delMessage, size
        Dim methodArray = gMethodNum(gSelectedMethod)
        Dim AA(1)

        ' Entry 0, the method header, is always kept; the loop starts at 1 and skips the entry at
        ' gSelectedArg + 1.
        AA(0) = methodArray(0)
        temp = methodArray.Length
        Dim count = 1
        For i = 1 To temp - 1
            If (i <> gSelectedArg + 1) And (temp > 2) Then  ' 削除する候補以外だけ追加
                ReDim Preserve AA(count)
                AA(count) = methodArray(i)
                count = count + 1
            Else
                ' With one argument left, only its name is cleared so the method keeps its
                ' placeholder. The argument array is shared with gMethodNum, so this changes it in
                ' place.
                If (temp = 2) And (methodArray(1)(0) <> "") Then
                    delMessage = methodArray(1)(0) & " を削除しました。"
                    methodArray(1)(0) = ""
                    AA(1) = methodArray(1)
                Else
                    If (temp = 2) And (methodArray(1)(0) = "") Then
                        delMessage = "削除する引数はありません。"
                        AA(1) = methodArray(1)
                    Else
                        ' With more than one argument, this branch is reached only for the
                        ' selected entry.
                        delMessage = methodArray(i)(0) & " を削除しました。"
                    End If
                End If
            End If
        Next
        size = AA.Length
        ReDim methodArray(size - 1)
        methodArray(0) = AA(0)
        For i = 1 To size - 1
            methodArray(i) = AA(i)
        Next
        gMethodNum(gSelectedMethod) = methodArray
        ' size - 2 turns the new array length into the list index of the last argument.
        ' For example, a header plus three arguments gives length 4 and index 2.
        c_UpdateArg_LBox(gSelectedMethod, size - 2)
        c_UpdateArgRBT()
        PropertyMes2.Text = delMessage
    End Sub

    ' 引数リストをクリックしたときに呼ばれる
    Private Sub Arg_LBox_click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Arg_LBox.Click
        gCurrentFocusBox = "A_LBOX"
        ' The name box is filled while the tag is A_LBOX, so ArgName_Box_TextChanged does not
        ' write the text back into the argument.
        gSelectedArg = Arg_LBox.SelectedIndex
        If gSelectedArg >= 0 Then
            ArgName_Box.Text = gMethodNum(gSelectedMethod)(gSelectedArg + 1)(0)
            c_MethodParamPut()
            c_UpdateRtrRBT()
            c_UpdateArgRBT()
        End If
    End Sub

    ' 引数名ボックスに右クリックしたときに呼ばれる
    Private Sub ArgName_Box_MouseDown(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles ArgName_Box.MouseDown
        gCurrentFocusBox = "A_NameBOX"
        ' A right click commits the box text and updates only that list item, so the current
        ' selection is kept.
        If e.Button = System.Windows.Forms.MouseButtons.Right Then
            gMethodNum(gSelectedMethod)(gSelectedArg + 1)(0) = ArgName_Box.Text
            Arg_LBox.Items(gSelectedArg) = gMethodNum(gSelectedMethod)(gSelectedArg + 1)(0)
            c_MethodParamPut()
        End If

    End Sub

    ' 引数名ボックスのテキストが変わったときに呼ばれる（方向キーでカーソルを上下したとき）
    Private Sub ArgName_Box_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles ArgName_Box.TextChanged
        ' Like the method name box, this writes every change back while the tag matches and
        ' updates the list item in place.
        If gCurrentFocusBox = "A_NameBOX" Then
            gMethodNum(gSelectedMethod)(gSelectedArg + 1)(0) = ArgName_Box.Text
            Arg_LBox.Items(gSelectedArg) = gMethodNum(gSelectedMethod)(gSelectedArg + 1)(0)
            c_MethodParamPut()
        End If
    End Sub

    ''' <summary>
    ''' Each return-type button stores its type string in the selected method's header, refreshes
    ''' the signature label, then syncs the buttons from the stored value.
    ''' </summary>
    Private Sub RtrVoid_RBT_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles RtrVoid_RBT.Click
        gMethodNum(gSelectedMethod)(0)(1) = "void"
        c_MethodParamPut()
        c_UpdateRtrRBT()
    End Sub

    Private Sub RtrInt_RBT_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles RtrInt_RBT.Click
        gMethodNum(gSelectedMethod)(0)(1) = "integer"
        c_MethodParamPut()
        c_UpdateRtrRBT()
    End Sub

    Private Sub RtrStr_RBT_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles RtrStr_RBT.Click
        gMethodNum(gSelectedMethod)(0)(1) = "string"
        c_MethodParamPut()
        c_UpdateRtrRBT()
    End Sub

    ''' <summary>
    ''' The argument type is stored at gSelectedArg + 1. If only the placeholder exists, its type
    ''' changes, but c_EncodeXtraData writes ":integer" for a placeholder whatever its type.
    ''' </summary>
    Private Sub ArgInt_RBT_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ArgInt_RBT.Click
        gMethodNum(gSelectedMethod)(gSelectedArg + 1)(1) = "integer"
        c_MethodParamPut()
        c_UpdateArgRBT()
    End Sub

    Private Sub ArgStr_RBT_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ArgStr_RBT.Click
        gMethodNum(gSelectedMethod)(gSelectedArg + 1)(1) = "string"
        c_MethodParamPut()
        c_UpdateArgRBT()
    End Sub

#End Region

#Region " ファイル書き出し関数群 "

    ' フォームロード時に呼ばれる初期化関数群(Sub)
    Private Sub Form1_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        ' Puts the empty-list placeholder in place before the user can click anything, because
        ' every handler indexes gMethodNum(0) and its argument entry 1.
        c_PreInitialize()
    End Sub

    Private Sub c_PreInitialize()
        ' Builds the same layout that AddMethod_BT_Click makes, but with an empty name, so slot 0
        ' reads as "no methods".
        Dim AA(1), BB(1), CC(1)
        Dim description

        AA(0) = ""
        AA(1) = "void"
        BB(0) = ""
        BB(1) = "integer"
        CC(0) = AA
        CC(1) = BB
        gMethodNum(0) = CC                      'メソッド名、各引数の配列
        ' This is the process working directory at load time, kept when a recipe is opened later.
        ' The XtraRecipe_temp template folder and output paths starting with "." are both resolved
        ' from it.
        If gApplicationPath Is Nothing Then
            gApplicationPath = CurDir()             ' このアプリケーションがあるパス
            gApplicationPath = gApplicationPath & "\"
        End If
        ' The help text describes the output-folder setting, including that a path may be relative
        ' to the application.
        description = "説明：" & vbCrLf & vbCrLf
        description = description & "ソースファイルを保存するディレクトリを選択しておきます。" & vbCrLf & vbCrLf
        description = description & "参照ボタンから絶対パスで指定するか、" & vbCrLf
        description = description & "このアプリケーションからの相対パスで指定できます。" & vbCrLf & vbCrLf
        Explaination_Box.Text = description

        ' Shows method 0 and argument 0; c_UpdateMethod_LBox goes first because it sets
        ' gSelectedMethod, which the radio and label updates read.
        c_UpdateMethod_LBox(0)
        c_UpdateArg_LBox(0, 0)
        c_UpdateRtrRBT()
        c_UpdateArgRBT()
        c_MethodParamPut()

    End Sub

    ''' <summary>
    ''' Builds a readable signature "return = name(arg, arg)" from the selected method; for example,
    ''' an integer method Foo with arguments x and y shows "integer = Foo(x, y)".
    ''' </summary>
    Private Sub c_MethodParamPut()
        Dim bufferText As String = ""
        bufferText = bufferText & gMethodNum(gSelectedMethod)(0)(1) & " = "
        bufferText = bufferText & gMethodNum(gSelectedMethod)(0)(0) & "("
        temp = gMethodNum(gSelectedMethod).length
        ' Only the last argument gets no trailing ", ". A lone placeholder adds an empty name,
        ' giving for example "void = Foo()".
        For i = 1 To temp - 1
            If (i = temp - 1) Then
                bufferText = bufferText & gMethodNum(gSelectedMethod)(i)(0)
            Else
                bufferText = bufferText & gMethodNum(gSelectedMethod)(i)(0) & ", "
            End If
        Next
        bufferText = bufferText & ")"
        PropertyMes2.Text = bufferText
    End Sub

    ' Method_LBox, MethodName_Box
    Private Sub c_UpdateMethod_LBox(ByVal newSelectMethod)
        ' Rebuilds the whole list from method names. newSelectMethod must be a valid index, since
        ' it is used both for SelectedIndex and for the name box.
        Method_LBox.Items.Clear()
        For i = 0 To gMethodNum.Length() - 1
            Method_LBox.Items.Add(gMethodNum(i)(0)(0))
        Next
        ' gSelectedMethod is set before the list selection, so any later code that reads it sees
        ' the new method.
        gSelectedMethod = newSelectMethod
        Method_LBox.SelectedIndex = newSelectMethod
        MethodName_Box.Text = gMethodNum(newSelectMethod)(0)(0)
    End Sub

    ' Arg_LBox, ArgName_Box
    Private Sub c_UpdateArg_LBox(ByVal newSelectMethod, ByVal newSelectArg)
        ' Lists argument names starting from entry 1; because every method keeps at least one
        ' argument entry, index 0 always exists.
        Arg_LBox.Items.Clear()
        For i = 1 To gMethodNum(newSelectMethod).Length() - 1
            Arg_LBox.Items.Add(gMethodNum(newSelectMethod)(i)(0))
        Next
        gSelectedArg = newSelectArg
        Arg_LBox.SelectedIndex = newSelectArg
        ' The list index plus 1 gives the entry in the method array, skipping the header at entry
        ' 0.
        ArgName_Box.Text = gMethodNum(newSelectMethod)(newSelectArg + 1)(0)
    End Sub

    ' RtrRBT
    Private Sub c_UpdateRtrRBT()
        Dim AA

        ' Reads the return type that the radio handlers and the decoder store in the header entry.
        AA = gMethodNum(gSelectedMethod)(0)(1)
        ' Each known type focuses and checks its radio button; Mono does not check a radio button
        ' on focus. Values other than the three known types leave both where they are.
        If (AA = "void") Then
            RtrVoid_RBT.Focus()
            RtrVoid_RBT.Checked = True
        ElseIf (AA = "integer") Then
            RtrInt_RBT.Focus()
            RtrInt_RBT.Checked = True
        ElseIf (AA = "string") Then
            RtrStr_RBT.Focus()
            RtrStr_RBT.Checked = True
        End If
    End Sub

    ' ArgRBT
    Private Sub c_UpdateArgRBT()
        Dim AA

        ' The argument type comes from the selected argument; for a placeholder it is the
        ' placeholder's type, which starts as "integer".
        AA = gMethodNum(gSelectedMethod)(gSelectedArg + 1)(1)
        If (AA = "integer") Then
            ArgInt_RBT.Focus()
            ArgInt_RBT.Checked = True
        ElseIf (AA = "string") Then
            ArgStr_RBT.Focus()
            ArgStr_RBT.Checked = True
        End If
    End Sub

    ' エンコードされたデータを書き出す (XtraData)
    Private Function c_EncodeXtraData()
        'base
        Dim bufferText
        Dim mMFDP

        ' Each section is a marker line followed by the box text and two blank lines; the decoder
        ' skips blank lines, so they only separate sections.
        gXtraName = "*XtraName*" + vbCrLf + XtraName_Box.Text
        gXtraHeadaInfo = "*XtraHeadaInfo*" + vbCrLf + HeadaInfo_Box.Text
        gXtraFootaInfo = "*XtraFootaInfo*" + vbCrLf + FootaInfo_Box.Text
        ' The output folder is saved as typed, so a relative "." path stays relative in the file.
        mMFDP = "*MakeFileDirectryPath*" + vbCrLf + SaveDirectry_Box.Text
        bufferText = ""
        bufferText = bufferText & gXtraName & vbCrLf & vbCrLf
        bufferText = bufferText & gXtraHeadaInfo & vbCrLf & vbCrLf
        bufferText = bufferText & gXtraFootaInfo & vbCrLf & vbCrLf
        bufferText = bufferText & mMFDP & vbCrLf & vbCrLf

        ' methodList
        Dim methodList = "*MethodList*" + vbCrLf         ' メソッドリスト
        ' Writes one line per method, such as "Foo:string,x:integer,s:string", with the method's
        ' name and return type first and each argument after a comma.
        temp = gMethodNum.length
        For i = 0 To temp - 1
            methodList = methodList & gMethodNum(i)(0)(0)
            methodList = methodList & ":"
            methodList = methodList & gMethodNum(i)(0)(1)
            ' A method with only the placeholder is written as "Foo:void,:integer", which the
            ' decoder turns back into an unnamed integer placeholder.
            If (gMethodNum(i)(1)(0) <> "") Then
                iii = gMethodNum(i).length
                For ii = 1 To iii - 1
                    methodList = methodList & "," & gMethodNum(i)(ii)(0)
                    methodList = methodList & ":"
                    methodList = methodList & gMethodNum(i)(ii)(1)
                Next
            Else
                methodList = methodList & ","
                methodList = methodList & ":integer"
            End If
            methodList = methodList & vbCrLf
        Next
        bufferText = bufferText & methodList

        Return (bufferText)
    End Function

    ' データをデコードする（XtraData）
    Private Sub c_DecodeXtraData()
        ' 初期化
        Dim Xtraname_buffer As String = ""          ' XtraName文字列
        Dim XtraHeadainfo_buffer As String = ""     ' Xtra情報（上部）文字列
        Dim XtraFootainfo_buffer As String = ""     ' Xtra情報（下部）文字列
        Dim XtraSaveDir_buffer As String = ""       ' 書き出し先ディレクトリPath
        Dim NewMethodNum(0) As Object               ' メソッドリスト
        Dim AAa(0) As Object                        ' メソッド名、各引数の配列
        ' Splits the loaded text into lines. A marker line switches the section, every other
        ' non-blank line is added to the current section, and lines before the first marker are
        ' dropped because flg is still 0.
        Dim XtraData = HidenText_Box.Lines
        Dim length As Integer = XtraData.Length
        Dim flg As Integer = 0
        Dim count As Integer = 0
        For i = 0 To length - 1
            ' Blank lines are skipped everywhere, so empty lines inside the header or footer text
            ' are not restored on reopen.
            If XtraData(i) <> "" Then
                If XtraData(i) = "*XtraName*" Then
                    flg = 1                     'flag を 1 に
                ElseIf XtraData(i) = "*XtraHeadaInfo*" Then
                    flg = 2                     'flag を 2 に
                ElseIf XtraData(i) = "*XtraFootaInfo*" Then
                    flg = 3                     'flag を 3 に
                ElseIf XtraData(i) = "*MakeFileDirectryPath*" Then
                    flg = 4                     'flag を 4 に
                ElseIf XtraData(i) = "*MethodList*" Then
                    flg = 5                     ' flag を 5 に
                    ' Restarting count means that, if the method list marker appears more than
                    ' once, the last list overwrites the slots from index 0 onward.
                    count = 0
                Else                                            'flagの値が継続
                    If flg = 1 Then
                        ' Name and directory lines are joined with no separator, so a multi-line
                        ' value comes back as one line. Header and footer lines each keep a line
                        ' break, and the last break is trimmed when the boxes are filled.
                        Xtraname_buffer = Xtraname_buffer + XtraData(i)
                    ElseIf flg = 2 Then
                        XtraHeadainfo_buffer = XtraHeadainfo_buffer & XtraData(i) & vbCrLf
                    ElseIf flg = 3 Then
                        XtraFootainfo_buffer = XtraFootainfo_buffer & XtraData(i) & vbCrLf
                    ElseIf flg = 4 Then
                        XtraSaveDir_buffer = XtraSaveDir_buffer + XtraData(i)
                    ElseIf flg = 5 Then
                        Dim buffer0 = XtraData(i)
                        ' Grows the new list by one slot for each method line.
                        ReDim Preserve NewMethodNum(count)  ' アレイにメモリを確保
                        Dim s, a
                        ' For example, "Foo:integer,x:string" splits into "Foo:integer" and
                        ' "x:string"; the first part becomes the header and the rest become
                        ' arguments.
                        s = Split(buffer0, ",")          ' AA:nnn,BB:sss
                        Dim size0 = s.Length
                        For ii = 0 To size0 - 1
                            ReDim Preserve AAa(ii)
                            ' Each comma part must contain a colon, because a(1) is read
                            ' unconditionally.
                            a = Split(s(ii), ":")
                            Dim BBb(1)                  ' AA,bb,BBという箱を作る
                            BBb(0) = a(0)
                            BBb(1) = a(1)
                            AAa(ii) = BBb
                        Next
                        ' A line with no comma gives a method whose only entry is the header,
                        ' unlike the layout the editors build, which always has an argument entry.
                        NewMethodNum(count) = AAa
                        count = count + 1
                    End If

                End If          'flagの値が継続
            End If  ' もし空行じゃなければ次の行へ
        Next
        ' With no method list, slot 0 keeps the empty-named method that c_PreInitialize has just put.
        If count = 0 Then NewMethodNum(0) = gMethodNum(0)
        ReDim gMethodNum(count)               ' メソッド名、各引数の配列
        gMethodNum = NewMethodNum

        ' The lists and buttons are refreshed from the new gMethodNum before the text boxes are
        ' filled.
        c_UpdateMethod_LBox(0)
        c_UpdateArg_LBox(0, 0)
        c_UpdateRtrRBT()
        c_UpdateArgRBT()
        c_MethodParamPut()

        XtraName_Box.Text = Xtraname_buffer
        ' TrimEnd removes only the line breaks the loop added after the last line.
        HeadaInfo_Box.Text = XtraHeadainfo_buffer.TrimEnd(vbCrLf.ToCharArray())
        FootaInfo_Box.Text = XtraFootainfo_buffer.TrimEnd(vbCrLf.ToCharArray())
        SaveDirectry_Box.Text = XtraSaveDir_buffer
        ' The status label shows the name of the first decoded method, or of the placeholder when
        ' the file had none.
        PropertyMes1.Text = NewMethodNum(0)(0)(0)
    End Sub

    ' Cコードの書き出し
    Private Sub c_Encode_CFiles()
        Dim outputFileName As String
        Dim templeteFilePath

        Dim gC_h
        Dim gC_cpp
        Dim gC_def() As Object
        Dim gC_def_text
        Dim gC_YourCode_text

        Dim errorMessage
        Dim path As String
        Dim pathChar
        Dim Data

        ' 書き出し先ディレクトリが指定されているとき
        If Len(gSaveDirectry) > 0 Then
            ' A folder that starts with "." is joined to gApplicationPath; for example, ".\out"
            ' with "C:\work\" gives "C:\work\.\out".
            pathChar = Microsoft.VisualBasic.Left(gSaveDirectry, 1)
            ' パスの先頭が "." なら実行されているアプリケーション場所から相対パスとして認識する
            If pathChar = "." Then
                path = gApplicationPath & gSaveDirectry
            Else
                path = gSaveDirectry
            End If
        End If

        ' パスの末尾に "\" を付ける
        pathChar = Microsoft.VisualBasic.Right(path, 1)
        ' A trailing backslash is added only when it is missing, so file names can then be
        ' appended directly.
        If pathChar <> "\" Then
            path = path & "\"
        End If

        ' このディレクトリがなければエラーを表示する
        Data = Dir(path, vbDirectory)
        ' An empty Dir result is taken to mean the folder is missing, and the export stops before
        ' any file is written.
        If Data = "" Then
            errorMessage = ""
            errorMessage = errorMessage & "書き出しに失敗しました。" & vbCrLf & vbCrLf
            errorMessage = errorMessage & "指定されたディレクトリが見つかりませんでした。" & vbCrLf
            errorMessage = errorMessage & "「書き出し設定」タブの「ソースファイル書き出し先ディレクトリの設定」を確認してください。"
            MsgBox(errorMessage, MsgBoxStyle.OkOnly, "書き出しエラー")
            Exit Sub
        End If

        '*** XtraRecipe.h の作成 ***
        templeteFilePath = gApplicationPath & "XtraRecipe_temp\_temp_H_XtraRecipe.txt"
        ' The template goes through the hidden box only so that its Lines property can split it.
        HidenText_Box.Text = c_ReadTemplete(templeteFilePath)
        Dim templateLines = HidenText_Box.Lines()
        Dim length = templateLines.Length
        Dim text = ""
        Dim buffer0 As String
        For i = 0 To length - 1
            ' A template line must match the marker exactly to be replaced; here it becomes one
            ' EXTERN_DEFINE_METHOD line per method, such as "    EXTERN_DEFINE_METHOD(MoaError,
            ' Foo, (PMoaMmCallInfo))".
            If (templateLines(i) = "*EXTERN_DEFINE_METHOD(MoaError, XXXXXX, (PMoaMmCallInfo))*") Then
                For ii = 0 To gMethodNum.Length() - 1
                    buffer0 = "    EXTERN_DEFINE_METHOD(MoaError, "
                    buffer0 = buffer0 & gMethodNum(ii)(0)(0)
                    buffer0 = buffer0 & ", (PMoaMmCallInfo))"
                    text = text & buffer0 & vbCrLf
                Next
            Else
                text = text & templateLines(i) & vbCrLf
            End If
        Next
        gC_h = text
        HidenText_Box.Text = gC_h
        outputFileName = path & "XtraRecipe.h"
        ' Each output file is written before the next template is read, so a failure later in the
        ' export leaves the earlier files on disk.
        c_SaveEncodeFiles(outputFileName, gC_h)

        '*** XtraRecipe.cpp の作成 ***
        templeteFilePath = gApplicationPath & "XtraRecipe_temp\_temp_cpp_XtraRecipe.txt"
        HidenText_Box.Text = c_ReadTemplete(templeteFilePath)
        templateLines = HidenText_Box.Lines
        length = templateLines.Length
        text = ""
        Dim XtraHeadaInfo = HeadaInfo_Box.Lines
        Dim XtraFootaInfo = FootaInfo_Box.Lines
        For i = 0 To length - 1
            If templateLines(i) = "*XtraName*" Then
                ' The name becomes a C string literal followed by a semicolon, and no line break
                ' is added, so the next template line continues on the same output line.
                buffer0 = """xtra " & XtraName_Box.Text & "       -- XDK version %s.%s.%s.r%s\n\n"";"
                text = text & buffer0
            ElseIf templateLines(i) = "*XtraHeadaInfo*" Then
                buffer0 = ""
                For ii = 0 To XtraHeadaInfo.Length() - 1
                    ' Each header line becomes an indented literal such as "--abc\n", and one
                    ' empty "\n" literal follows the block.
                    buffer0 = buffer0 & "          ""--" & XtraHeadaInfo(ii) & "\n""" & vbCrLf
                Next
                text = text & buffer0
                text = text & "          ""\n""" & vbCrLf
            ElseIf templateLines(i) = "*MsgTable_MethodList*" Then
                ' The message table starts with "new object me", then adds one line per method,
                ' such as "Foo object me, integer x, string s". A method with only the placeholder
                ' gets no argument part.
                buffer0 = vbCrLf
                buffer0 = buffer0 & "          ""new object me\n""" & vbCrLf
                For ii = 0 To gMethodNum.Length() - 1
                    buffer0 = buffer0 & "          """ & gMethodNum(ii)(0)(0) & " object me"
                    If gMethodNum(ii)(1)(0) <> "" Then
                        For iii = 1 To gMethodNum(ii).Length() - 1
                            buffer0 = buffer0 & ", " & gMethodNum(ii)(iii)(1) & " " & gMethodNum(ii)(iii)(0)
                        Next
                    End If
                    buffer0 = buffer0 & "\n""" & vbCrLf
                Next
                text = text & buffer0
                text = text & "          ""\n""" & vbCrLf
            ElseIf templateLines(i) = "*XtraFootaInfo*" Then
                buffer0 = ""
                ' The footer literals are built the same way as the header ones, but a blank line
                ' comes before them and no closing "\n" literal follows.
                For ii = 0 To XtraFootaInfo.Length() - 1
                    buffer0 = buffer0 & "          ""--" & XtraFootaInfo(ii) & "\n""" & vbCrLf
                Next
                text = text & vbCrLf
                text = text & buffer0
            ElseIf templateLines(i) = "*enum_MethodList*" Then
                buffer0 = ""
                For ii = 0 To gMethodNum.Length() - 1
                    ' Each method gets an enum entry named "m_" plus its name; the case lines
                    ' below use the same names.
                    buffer0 = buffer0 & "     m_" & gMethodNum(ii)(0)(0) & "," & vbCrLf
                Next
                text = text & buffer0
            ElseIf templateLines(i) = "*overRide_MethodList*" Then
                buffer0 = ""
                For ii = 0 To gMethodNum.Length() - 1
                    ' Each case calls the member function of the same name and passes any error to
                    ' ThrowErr.
                    buffer0 = buffer0 & "          case m_" & gMethodNum(ii)(0)(0) & ":" & vbCrLf
                    buffer0 = buffer0 & "                    ThrowErr( " & gMethodNum(ii)(0)(0) & "(callPtr) );" & vbCrLf
                    buffer0 = buffer0 & "                    break;" & vbCrLf & vbCrLf
                Next
                text = text & buffer0
            Else
                text = text & templateLines(i) & vbCrLf
            End If
        Next
        ' EasyCall定義
        Dim MethodBoby1 = ""
        Dim MethodBoby2 = ""
        Dim MethodBoby3 = ""
        ' Generates one member function per method that reads the call's arguments, converts them,
        ' calls the C_ function for that method and stores any result in pCall->resultValue.
        ' BoddyCode collects the call's arguments and argPointers collects the parameter list of
        ' the C_ prototype.
        For i = 0 To gMethodNum.Length() - 1
            Dim BoddyCode = "("
            Dim argPointers = "("
            MethodBoby1 = "STDMETHODIMP XtraRecipe_IMoaMmXScript::" & gMethodNum(i)(0)(0) & " (PMoaMmCallInfo pCall)" & vbCrLf
            MethodBoby1 = MethodBoby1 & "{" & vbCrLf
            MethodBoby1 = MethodBoby1 & "     moa_try" & vbCrLf & vbCrLf
            If gMethodNum(i)(1)(0) <> "" Then
                Dim argValueName As String
                Dim argName
                For ii = 1 To gMethodNum(i).length() - 1
                    ' Argument ii is read at index ii + 1, so the first argument is read from
                    ' index 2.
                    argValueName = "argValue" & ii
                    argName = gMethodNum(i)(ii)(0)
                    MethodBoby1 = MethodBoby1 & "          MoaMmValue " & argValueName & ";" & vbCrLf
                    If gMethodNum(i)(ii)(1) = "integer" Then
                        MethodBoby1 = MethodBoby1 & "          long " & argName & ";" & vbCrLf
                        MethodBoby1 = MethodBoby1 & "          pciGetArgByIndex( pCall, " & ii + 1 & ", &" & argValueName & ");" & vbCrLf
                        MethodBoby1 = MethodBoby1 & "          pObj->pValueInterface->ValueToInteger( " & "&" & argValueName & ", &" & argName & " );" & vbCrLf & vbCrLf
                        BoddyCode = BoddyCode & " " & argName & " "
                        argPointers = argPointers & " long " & argName & " "
                    Else
                        ' String arguments go into 256-character buffers, and sizeof on the buffer
                        ' tells ValueToString the size it may fill.
                        MethodBoby1 = MethodBoby1 & "          MoaChar " & argName & "[256];" & vbCrLf
                        MethodBoby1 = MethodBoby1 & "          pciGetArgByIndex( pCall, " & ii + 1 & ", &" & argValueName & " );" & vbCrLf
                        MethodBoby1 = MethodBoby1 & "          pObj->pValueInterface->ValueToString( " & "&" & argValueName & ", " & argName & ", sizeof(" & argName & ") );" & vbCrLf & vbCrLf
                        BoddyCode = BoddyCode & " " & argName & " "
                        argPointers = argPointers & " char *" & argName & " "
                    End If
                    ' Only the last argument gets no trailing comma, in both the call and the
                    ' prototype.
                    If ii <> gMethodNum(i).length() - 1 Then
                        BoddyCode = BoddyCode & ","
                    End If
                    If ii <> gMethodNum(i).length() - 1 Then
                        argPointers = argPointers & ","
                    End If
                Next
            End If
            ' 返り値がある場合の処理
            If gMethodNum(i)(0)(1) = "integer" Then
                MethodBoby1 = MethodBoby1 & "          long returnValue;" & vbCrLf
                MethodBoby1 = MethodBoby1 & "          MoaMmValue returnMmValue;" & vbCrLf & vbCrLf
                MethodBoby1 = MethodBoby1 & "          returnValue = "
                BoddyCode = BoddyCode & ");" & vbCrLf & vbCrLf
                argPointers = argPointers & ");" & vbCrLf
                MethodBoby2 = "          pObj->pValueInterface->IntegerToValue( returnValue, &returnMmValue );" & vbCrLf & vbCrLf
                MethodBoby2 = MethodBoby2 & "          pCall->resultValue = returnMmValue;" & vbCrLf & vbCrLf
            Else
                ' A string return is passed back through an extra last parameter instead of a
                ' return value; with argument x this gives "( x , returnValue );" for the call and
                ' "( long x ,char *returnValue );" for the prototype.
                If gMethodNum(i)(0)(1) = "string" Then
                    MethodBoby1 = MethodBoby1 & "          MoaChar    returnValue[256];" & vbCrLf
                    MethodBoby1 = MethodBoby1 & "          MoaMmValue returnMmValue;" & vbCrLf & vbCrLf
                    MethodBoby1 = MethodBoby1 & "          "
                    If BoddyCode <> "(" Then
                        BoddyCode = BoddyCode & ", returnValue "
                    End If
                    If BoddyCode = "(" Then
                        BoddyCode = BoddyCode & " returnValue "
                    End If
                    If argPointers <> "(" Then
                        argPointers = argPointers & ",char *returnValue "
                    End If
                    If argPointers = "(" Then
                        argPointers = argPointers & " char *returnValue "
                    End If

                    BoddyCode = BoddyCode & ");" & vbCrLf & vbCrLf
                    argPointers = argPointers & ");" & vbCrLf
                    MethodBoby2 = "          pObj->pValueInterface->StringToValue( returnValue, &returnMmValue );" & vbCrLf & vbCrLf
                    MethodBoby2 = MethodBoby2 & "          pCall->resultValue = returnMmValue;" & vbCrLf & vbCrLf
                Else
                    ' A void method only calls C_ and sets no result.
                    MethodBoby1 = MethodBoby1 & "          "
                    BoddyCode = BoddyCode & ");" & vbCrLf & vbCrLf
                    argPointers = argPointers & ");" & vbCrLf
                    MethodBoby2 = ""
                End If
            End If

            ' gC_def gets one entry per method, in the same order as gMethodNum, so the YourCode.h
            ' loop can index both with i.
            ReDim Preserve gC_def(i)
            gC_def(i) = "C_" & gMethodNum(i)(0)(0) & argPointers
            MethodBoby1 = MethodBoby1 & "C_" & gMethodNum(i)(0)(0) & BoddyCode
            MethodBoby1 = MethodBoby1 & MethodBoby2
            MethodBoby1 = MethodBoby1 & "     moa_catch" & vbCrLf
            MethodBoby1 = MethodBoby1 & "     moa_catch_end" & vbCrLf
            MethodBoby1 = MethodBoby1 & "     moa_try_end" & vbCrLf
            MethodBoby1 = MethodBoby1 & "}" & vbCrLf & vbCrLf

            ' The bodies of all methods are collected here and appended after the whole template
            ' has been filled.
            MethodBoby3 = MethodBoby3 & MethodBoby1 & vbCrLf & vbCrLf

        Next
        text = text & MethodBoby3

        HidenText_Box.Text = text
        gC_cpp = text

        outputFileName = path & "XtraRecipe.cpp"
        c_SaveEncodeFiles(outputFileName, gC_cpp)

        ' XtraRecipe.def の作成
        templeteFilePath = gApplicationPath & "XtraRecipe_temp\_temp_def_XtraRecipe.txt"
        ' The .def template is copied unchanged, with one extra line break.
        gC_def_text = c_ReadTemplete(templeteFilePath) & vbCrLf

        outputFileName = path & "XtraRecipe.def"
        c_SaveEncodeFiles(outputFileName, gC_def_text)

        ' YourCode.h の作成
        templeteFilePath = gApplicationPath & "XtraRecipe_temp\_temp_H_YourCode.txt"
        gC_YourCode_text = c_ReadTemplete(templeteFilePath) & vbCrLf
        ' The prototype prefix follows the method's return type: "long" for integer, and "void"
        ' for both string and void, because a string result comes back through the char *
        ' parameter.
        For i = 0 To gC_def.Length() - 1
            If gMethodNum(i)(0)(1) = "integer" Then
                gC_YourCode_text = gC_YourCode_text & "long "
            End If


            If gMethodNum(i)(0)(1) = "string" Then
                gC_YourCode_text = gC_YourCode_text & "void "
            End If
            If gMethodNum(i)(0)(1) = "void" Then
                gC_YourCode_text = gC_YourCode_text & "void "
            End If

            gC_YourCode_text = gC_YourCode_text & gC_def(i) & vbCrLf
        Next

        HidenText_Box.Text = gC_YourCode_text
        outputFileName = path & "YourCode.h"
        c_SaveEncodeFiles(outputFileName, gC_YourCode_text)

        ' 書き出し完了メッセージ
        Dim doneMessage
        ' This message is reached only after all four files have been written.
        doneMessage = ""
        doneMessage = doneMessage & "書き出しに成功しました。" & vbCrLf & vbCrLf
        doneMessage = doneMessage & "■保存先ディレクトリ：" & vbCrLf
        doneMessage = doneMessage & path & vbCrLf & vbCrLf & vbCrLf
        doneMessage = doneMessage & "■書き出したファイル：" & vbCrLf
        doneMessage = doneMessage & "「XtraRecipe.def」" & vbCrLf
        doneMessage = doneMessage & "「XtraRecipe.cpp」" & vbCrLf
        doneMessage = doneMessage & "「XtraRecipe.h」" & vbCrLf
        doneMessage = doneMessage & "「YourCode.h」" & vbCrLf & vbCrLf
        doneMessage = doneMessage & "このソースファイルをVisualC++のプロジェクトに追加し、" & vbCrLf
        doneMessage = doneMessage & "「YourCode.h」で宣言されたメソッドを利用してプログラムを作成することができます。" & vbCrLf
        doneMessage = doneMessage & "詳しくはサンプルを参照してください。" & vbCrLf
        MsgBox(doneMessage, MsgBoxStyle.OkOnly, "書き出し完了の確認")

    End Sub

    ' ファイルからテンプレートの読み込み
    Private Function c_ReadTemplete(ByVal filePath)
        ' Reads a whole template and ends every line with CRLF, including the last. A missing file
        ' makes FileOpen raise an error that leaves c_Encode_CFiles before its remaining steps
        ' run.
        Dim fileNum             ' ファイルのハンドル
        Dim tempText            ' 入力された文字
        Dim inputText As String ' 入力された全体の文字

        inputText = ""
        fileNum = FreeFile()
        FileOpen(fileNum, filePath, OpenMode.Input)
        While Not EOF(fileNum)
            tempText = LineInput(fileNum)
            inputText = inputText & tempText & vbCrLf
        End While
        FileClose(fileNum)
        Return inputText
    End Function

    ' ファイルにセーブ
    Private Sub c_SaveEncodeFiles(ByVal fileName, ByVal fileText)
        ' Writes the text with OpenMode.Output, replacing any file of the same name, and adds no
        ' trailing line break.
        Dim fileNum             ' ファイルのハンドル

        fileNum = FreeFile()
        FileOpen(fileNum, fileName, OpenMode.Output)
        Print(fileNum, fileText)
        FileClose(fileNum)
        PropertyMes1.Text = fileNum
    End Sub

#End Region

#Region " アプリケーション終了関連 "

    ' 終了メニューバーが選択されたときに呼ばれる
    Private Sub Menu_AppQuit_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles Menu_AppQuit.Click
        ' Exits at once, without saving or checking for unsaved recipe edits.
        Application.Exit()
    End Sub
    ' Aboutメニューバーが選択されたときに呼ばれる
    Private Sub AboutXtraRecipe_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles AboutXtraRecipe.Click
        ' Shows a fixed message box; none of it comes from the recipe.
        Dim aboutText As String = ""
        aboutText = aboutText + "XtraRecipe1.0b" + vbCrLf
        aboutText = aboutText + "2003 Taro Yamada All Rights Reserved." + vbCrLf & vbCrLf
        aboutText = aboutText + "http://xtrarecipe.example/" + vbCrLf & vbCrLf
        aboutText = aboutText + "（URL、その他情報は予告無く変更する可能性があります。）" + vbCrLf
        MsgBox(aboutText, MsgBoxStyle.OkOnly, "XtraRecipeについて")
    End Sub

#End Region

End Class
