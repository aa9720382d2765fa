Partial Class XtraRecipe_Form
    Inherits System.Windows.Forms.Form

    '
    ' 使用されているリソースに後処理を実行してください。
    '
    Protected Overloads Overrides Sub Dispose(ByVal disposing As Boolean)
        If disposing Then
            If Not (components Is Nothing) Then
                components.Dispose()
            End If
        End If
        MyBase.Dispose(disposing)
    End Sub

    Private components As System.ComponentModel.IContainer

    Friend WithEvents Title As System.Windows.Forms.Label
    Friend WithEvents Copyright As System.Windows.Forms.Label
    Friend WithEvents XtraName As System.Windows.Forms.Label
    Friend WithEvents XtraName_Box As System.Windows.Forms.TextBox
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents HeadaInfo_Box As System.Windows.Forms.TextBox
    Friend WithEvents MethodName_Box As System.Windows.Forms.TextBox
    Friend WithEvents Arg_LBox As System.Windows.Forms.ListBox
    Friend WithEvents Method_LBox As System.Windows.Forms.ListBox
    Friend WithEvents ArgInt_RBT As System.Windows.Forms.RadioButton
    Friend WithEvents ArgStr_RBT As System.Windows.Forms.RadioButton
    Friend WithEvents RtrStr_RBT As System.Windows.Forms.RadioButton
    Friend WithEvents RtrInt_RBT As System.Windows.Forms.RadioButton
    Friend WithEvents RtrVoid_RBT As System.Windows.Forms.RadioButton
    Friend WithEvents XtraTab As System.Windows.Forms.TabPage
    Friend WithEvents MethodTab As System.Windows.Forms.TabPage
    Friend WithEvents PropertyMes1 As System.Windows.Forms.TextBox
    Friend WithEvents Menu_RecipeSaveAs As System.Windows.Forms.MenuItem
    Friend WithEvents SetupTab As System.Windows.Forms.TabControl
    Friend WithEvents PropertyMes2 As System.Windows.Forms.TextBox
    Friend WithEvents ArgList_RBT As System.Windows.Forms.RadioButton
    Friend WithEvents ArgPList_RBT As System.Windows.Forms.RadioButton
    Friend WithEvents Menu_RecipeSave As System.Windows.Forms.MenuItem
    Friend WithEvents RtrRTBs As System.Windows.Forms.GroupBox
    Friend WithEvents ArgRBTs As System.Windows.Forms.GroupBox
    Friend WithEvents Label6 As System.Windows.Forms.Label
    Friend WithEvents Menu_RecipeFileOpen As System.Windows.Forms.MenuItem
    Friend WithEvents ArgName_Box As System.Windows.Forms.TextBox
    Friend WithEvents AddArg_BT As System.Windows.Forms.Button
    Friend WithEvents AboutXtraRecipe As System.Windows.Forms.MenuItem
    Friend WithEvents AddMethod_BT As System.Windows.Forms.Button
    Friend WithEvents DeleteMethod_BT As System.Windows.Forms.Button
    Friend WithEvents DeleteArg_BT As System.Windows.Forms.Button
    Friend WithEvents OpenFileDLG As System.Windows.Forms.OpenFileDialog
    Friend WithEvents MenuItem4 As System.Windows.Forms.MenuItem
    Friend WithEvents SaveFileDLG As System.Windows.Forms.SaveFileDialog
    Friend WithEvents FootaInfo_Box As System.Windows.Forms.TextBox
    Friend WithEvents HidenText_Box As System.Windows.Forms.TextBox
    Friend WithEvents MenuItem1 As System.Windows.Forms.MenuItem
    Friend WithEvents MenuItem7 As System.Windows.Forms.MenuItem
    Friend WithEvents Menu_AppQuit As System.Windows.Forms.MenuItem
    Friend WithEvents MenuBar As System.Windows.Forms.MainMenu
    Friend WithEvents MenuItem2 As System.Windows.Forms.MenuItem
    Friend WithEvents RadioButton1 As System.Windows.Forms.RadioButton
    Friend WithEvents RadioButton2 As System.Windows.Forms.RadioButton
    Friend WithEvents Menu_MakeSource As System.Windows.Forms.MenuItem
    Friend WithEvents SaveDirectry_BT As System.Windows.Forms.Button
    Friend WithEvents SaveConfig As System.Windows.Forms.TabPage
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents SaveDirectry_Box As System.Windows.Forms.TextBox
    Friend WithEvents Explaination_Box As System.Windows.Forms.TextBox

#Region " Windows フォーム デザイナで生成されたコード "

    '
    ' Windows フォーム デザイナをサポートするために必要です。
    ' このメソッドの内容は、コード エディタを使用して変更しないでください。
    '
    <System.Diagnostics.DebuggerStepThrough()> Private Sub InitializeComponent()
        Me.Title = New System.Windows.Forms.Label()
        Me.Copyright = New System.Windows.Forms.Label()
        Me.SetupTab = New System.Windows.Forms.TabControl()
        Me.XtraTab = New System.Windows.Forms.TabPage()
        Me.HidenText_Box = New System.Windows.Forms.TextBox()
        Me.PropertyMes1 = New System.Windows.Forms.TextBox()
        Me.FootaInfo_Box = New System.Windows.Forms.TextBox()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.HeadaInfo_Box = New System.Windows.Forms.TextBox()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.XtraName_Box = New System.Windows.Forms.TextBox()
        Me.XtraName = New System.Windows.Forms.Label()
        Me.MethodTab = New System.Windows.Forms.TabPage()
        Me.DeleteArg_BT = New System.Windows.Forms.Button()
        Me.DeleteMethod_BT = New System.Windows.Forms.Button()
        Me.ArgName_Box = New System.Windows.Forms.TextBox()
        Me.Label6 = New System.Windows.Forms.Label()
        Me.AddArg_BT = New System.Windows.Forms.Button()
        Me.PropertyMes2 = New System.Windows.Forms.TextBox()
        Me.RtrRTBs = New System.Windows.Forms.GroupBox()
        Me.RadioButton1 = New System.Windows.Forms.RadioButton()
        Me.RadioButton2 = New System.Windows.Forms.RadioButton()
        Me.RtrVoid_RBT = New System.Windows.Forms.RadioButton()
        Me.RtrStr_RBT = New System.Windows.Forms.RadioButton()
        Me.RtrInt_RBT = New System.Windows.Forms.RadioButton()
        Me.ArgRBTs = New System.Windows.Forms.GroupBox()
        Me.ArgPList_RBT = New System.Windows.Forms.RadioButton()
        Me.ArgList_RBT = New System.Windows.Forms.RadioButton()
        Me.ArgStr_RBT = New System.Windows.Forms.RadioButton()
        Me.ArgInt_RBT = New System.Windows.Forms.RadioButton()
        Me.Arg_LBox = New System.Windows.Forms.ListBox()
        Me.MethodName_Box = New System.Windows.Forms.TextBox()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.AddMethod_BT = New System.Windows.Forms.Button()
        Me.Method_LBox = New System.Windows.Forms.ListBox()
        Me.SaveConfig = New System.Windows.Forms.TabPage()
        Me.Explaination_Box = New System.Windows.Forms.TextBox()
        Me.SaveDirectry_BT = New System.Windows.Forms.Button()
        Me.SaveDirectry_Box = New System.Windows.Forms.TextBox()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.OpenFileDLG = New System.Windows.Forms.OpenFileDialog()
        Me.SaveFileDLG = New System.Windows.Forms.SaveFileDialog()
        Me.MenuBar = New System.Windows.Forms.MainMenu()
        Me.MenuItem1 = New System.Windows.Forms.MenuItem()
        Me.AboutXtraRecipe = New System.Windows.Forms.MenuItem()
        Me.MenuItem4 = New System.Windows.Forms.MenuItem()
        Me.Menu_RecipeFileOpen = New System.Windows.Forms.MenuItem()
        Me.Menu_RecipeSave = New System.Windows.Forms.MenuItem()
        Me.Menu_RecipeSaveAs = New System.Windows.Forms.MenuItem()
        Me.MenuItem2 = New System.Windows.Forms.MenuItem()
        Me.Menu_AppQuit = New System.Windows.Forms.MenuItem()
        Me.MenuItem7 = New System.Windows.Forms.MenuItem()
        Me.Menu_MakeSource = New System.Windows.Forms.MenuItem()
        Me.SetupTab.SuspendLayout()
        Me.XtraTab.SuspendLayout()
        Me.MethodTab.SuspendLayout()
        Me.RtrRTBs.SuspendLayout()
        Me.ArgRBTs.SuspendLayout()
        Me.SaveConfig.SuspendLayout()
        Me.SuspendLayout()
        '
        'Title
        '
        Me.Title.Font = New System.Drawing.Font("Arial", 15.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Title.Location = New System.Drawing.Point(8, 8)
        Me.Title.Name = "Title"
        Me.Title.Size = New System.Drawing.Size(248, 24)
        Me.Title.TabIndex = 0
        Me.Title.Text = "XtraRecipe ver1.0b"
        '
        'Copyright
        '
        Me.Copyright.Font = New System.Drawing.Font("Arial", 9!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Copyright.Location = New System.Drawing.Point(8, 32)
        Me.Copyright.Name = "Copyright"
        Me.Copyright.Size = New System.Drawing.Size(328, 16)
        Me.Copyright.TabIndex = 1
        Me.Copyright.Text = " Copyright 2003 Taro YAMADA All Rights Reserved."
        '
        'SetupTab
        '
        Me.SetupTab.Controls.AddRange(New System.Windows.Forms.Control() {Me.XtraTab, Me.MethodTab, Me.SaveConfig})
        Me.SetupTab.Location = New System.Drawing.Point(8, 56)
        Me.SetupTab.Name = "SetupTab"
        Me.SetupTab.SelectedIndex = 0
        Me.SetupTab.Size = New System.Drawing.Size(576, 272)
        Me.SetupTab.TabIndex = 2
        '
        'XtraTab
        '
        Me.XtraTab.BackColor = System.Drawing.SystemColors.Control
        Me.XtraTab.Controls.AddRange(New System.Windows.Forms.Control() {Me.HidenText_Box, Me.PropertyMes1, Me.FootaInfo_Box, Me.Label2, Me.HeadaInfo_Box, Me.Label1, Me.XtraName_Box, Me.XtraName})
        Me.XtraTab.Font = New System.Drawing.Font("ＭＳ Ｐゴシック", 9!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.XtraTab.Location = New System.Drawing.Point(4, 21)
        Me.XtraTab.Name = "XtraTab"
        Me.XtraTab.Size = New System.Drawing.Size(568, 247)
        Me.XtraTab.TabIndex = 0
        Me.XtraTab.Text = "Xtra基本設定"
        '
        'HidenText_Box
        '
        Me.HidenText_Box.Location = New System.Drawing.Point(296, 8)
        Me.HidenText_Box.Multiline = True
        Me.HidenText_Box.Name = "HidenText_Box"
        Me.HidenText_Box.ReadOnly = True
        Me.HidenText_Box.ScrollBars = System.Windows.Forms.ScrollBars.Both
        Me.HidenText_Box.Size = New System.Drawing.Size(256, 48)
        Me.HidenText_Box.TabIndex = 20
        Me.HidenText_Box.Text = "TextBox1"
        Me.HidenText_Box.Visible = False
        '
        'PropertyMes1
        '
        Me.PropertyMes1.Font = New System.Drawing.Font("ＭＳ Ｐゴシック", 9!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.PropertyMes1.Location = New System.Drawing.Point(8, 224)
        Me.PropertyMes1.Multiline = True
        Me.PropertyMes1.Name = "PropertyMes1"
        Me.PropertyMes1.ReadOnly = True
        Me.PropertyMes1.Size = New System.Drawing.Size(544, 16)
        Me.PropertyMes1.TabIndex = 19
        Me.PropertyMes1.Text = "Method:"
        '
        'FootaInfo_Box
        '
        Me.FootaInfo_Box.Location = New System.Drawing.Point(8, 152)
        Me.FootaInfo_Box.Multiline = True
        Me.FootaInfo_Box.Name = "FootaInfo_Box"
        Me.FootaInfo_Box.ScrollBars = System.Windows.Forms.ScrollBars.Vertical
        Me.FootaInfo_Box.Size = New System.Drawing.Size(544, 64)
        Me.FootaInfo_Box.TabIndex = 7
        Me.FootaInfo_Box.Text = ""
        '
        'Label2
        '
        Me.Label2.Font = New System.Drawing.Font("ＭＳ Ｐゴシック", 9!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Label2.Location = New System.Drawing.Point(8, 136)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(128, 16)
        Me.Label2.TabIndex = 6
        Me.Label2.Text = "Xtra情報（下部）"
        '
        'HeadaInfo_Box
        '
        Me.HeadaInfo_Box.Location = New System.Drawing.Point(8, 64)
        Me.HeadaInfo_Box.Multiline = True
        Me.HeadaInfo_Box.Name = "HeadaInfo_Box"
        Me.HeadaInfo_Box.ScrollBars = System.Windows.Forms.ScrollBars.Vertical
        Me.HeadaInfo_Box.Size = New System.Drawing.Size(544, 64)
        Me.HeadaInfo_Box.TabIndex = 5
        Me.HeadaInfo_Box.Text = ""
        '
        'Label1
        '
        Me.Label1.Font = New System.Drawing.Font("ＭＳ Ｐゴシック", 9!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Label1.Location = New System.Drawing.Point(8, 48)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(112, 16)
        Me.Label1.TabIndex = 4
        Me.Label1.Text = "Xtra情報（上部）"
        '
        'XtraName_Box
        '
        Me.XtraName_Box.Location = New System.Drawing.Point(8, 24)
        Me.XtraName_Box.Name = "XtraName_Box"
        Me.XtraName_Box.Size = New System.Drawing.Size(256, 19)
        Me.XtraName_Box.TabIndex = 3
        Me.XtraName_Box.Text = ""
        '
        'XtraName
        '
        Me.XtraName.Font = New System.Drawing.Font("ＭＳ Ｐゴシック", 9!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.XtraName.Location = New System.Drawing.Point(8, 8)
        Me.XtraName.Name = "XtraName"
        Me.XtraName.Size = New System.Drawing.Size(80, 16)
        Me.XtraName.TabIndex = 2
        Me.XtraName.Text = "Xtraの名前"
        '
        'MethodTab
        '
        Me.MethodTab.BackColor = System.Drawing.SystemColors.Control
        Me.MethodTab.Controls.AddRange(New System.Windows.Forms.Control() {Me.DeleteArg_BT, Me.DeleteMethod_BT, Me.ArgName_Box, Me.Label6, Me.AddArg_BT, Me.PropertyMes2, Me.RtrRTBs, Me.ArgRBTs, Me.Arg_LBox, Me.MethodName_Box, Me.Label3, Me.AddMethod_BT, Me.Method_LBox})
        Me.MethodTab.Font = New System.Drawing.Font("ＭＳ Ｐゴシック", 9!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.MethodTab.Location = New System.Drawing.Point(4, 21)
        Me.MethodTab.Name = "MethodTab"
        Me.MethodTab.Size = New System.Drawing.Size(568, 247)
        Me.MethodTab.TabIndex = 1
        Me.MethodTab.Text = "メソッドの設定"
        '
        'DeleteArg_BT
        '
        Me.DeleteArg_BT.Location = New System.Drawing.Point(200, 192)
        Me.DeleteArg_BT.Name = "DeleteArg_BT"
        Me.DeleteArg_BT.Size = New System.Drawing.Size(200, 24)
        Me.DeleteArg_BT.TabIndex = 23
        Me.DeleteArg_BT.Text = "引数を削除する"
        '
        'DeleteMethod_BT
        '
        Me.DeleteMethod_BT.Location = New System.Drawing.Point(8, 192)
        Me.DeleteMethod_BT.Name = "DeleteMethod_BT"
        Me.DeleteMethod_BT.Size = New System.Drawing.Size(184, 24)
        Me.DeleteMethod_BT.TabIndex = 22
        Me.DeleteMethod_BT.Text = "メソッドを削除する"
        '
        'ArgName_Box
        '
        Me.ArgName_Box.Location = New System.Drawing.Point(200, 24)
        Me.ArgName_Box.Name = "ArgName_Box"
        Me.ArgName_Box.Size = New System.Drawing.Size(200, 19)
        Me.ArgName_Box.TabIndex = 21
        Me.ArgName_Box.Text = ""
        '
        'Label6
        '
        Me.Label6.Font = New System.Drawing.Font("ＭＳ Ｐゴシック", 9!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Label6.Location = New System.Drawing.Point(200, 8)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(72, 16)
        Me.Label6.TabIndex = 20
        Me.Label6.Text = "引数の名前"
        '
        'AddArg_BT
        '
        Me.AddArg_BT.Location = New System.Drawing.Point(200, 160)
        Me.AddArg_BT.Name = "AddArg_BT"
        Me.AddArg_BT.Size = New System.Drawing.Size(200, 24)
        Me.AddArg_BT.TabIndex = 19
        Me.AddArg_BT.Text = "引数を追加する"
        '
        'PropertyMes2
        '
        Me.PropertyMes2.Font = New System.Drawing.Font("ＭＳ Ｐゴシック", 9!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.PropertyMes2.Location = New System.Drawing.Point(8, 224)
        Me.PropertyMes2.Multiline = True
        Me.PropertyMes2.Name = "PropertyMes2"
        Me.PropertyMes2.ReadOnly = True
        Me.PropertyMes2.Size = New System.Drawing.Size(544, 16)
        Me.PropertyMes2.TabIndex = 18
        Me.PropertyMes2.Text = "Method:"
        '
        'RtrRTBs
        '
        Me.RtrRTBs.Controls.AddRange(New System.Windows.Forms.Control() {Me.RadioButton1, Me.RadioButton2, Me.RtrVoid_RBT, Me.RtrStr_RBT, Me.RtrInt_RBT})
        Me.RtrRTBs.Location = New System.Drawing.Point(416, 16)
        Me.RtrRTBs.Name = "RtrRTBs"
        Me.RtrRTBs.Size = New System.Drawing.Size(136, 104)
        Me.RtrRTBs.TabIndex = 17
        Me.RtrRTBs.TabStop = False
        Me.RtrRTBs.Text = "メソッドの返り値"
        '
        'RadioButton1
        '
        Me.RadioButton1.Enabled = False
        Me.RadioButton1.Location = New System.Drawing.Point(8, 80)
        Me.RadioButton1.Name = "RadioButton1"
        Me.RadioButton1.Size = New System.Drawing.Size(80, 16)
        Me.RadioButton1.TabIndex = 6
        Me.RadioButton1.Text = "PropList"
        '
        'RadioButton2
        '
        Me.RadioButton2.Enabled = False
        Me.RadioButton2.Location = New System.Drawing.Point(8, 64)
        Me.RadioButton2.Name = "RadioButton2"
        Me.RadioButton2.Size = New System.Drawing.Size(56, 16)
        Me.RadioButton2.TabIndex = 5
        Me.RadioButton2.Text = "List"
        '
        'RtrVoid_RBT
        '
        Me.RtrVoid_RBT.Checked = True
        Me.RtrVoid_RBT.Location = New System.Drawing.Point(8, 16)
        Me.RtrVoid_RBT.Name = "RtrVoid_RBT"
        Me.RtrVoid_RBT.Size = New System.Drawing.Size(64, 16)
        Me.RtrVoid_RBT.TabIndex = 4
        Me.RtrVoid_RBT.TabStop = True
        Me.RtrVoid_RBT.Text = "Void"
        '
        'RtrStr_RBT
        '
        Me.RtrStr_RBT.Location = New System.Drawing.Point(8, 48)
        Me.RtrStr_RBT.Name = "RtrStr_RBT"
        Me.RtrStr_RBT.Size = New System.Drawing.Size(56, 16)
        Me.RtrStr_RBT.TabIndex = 3
        Me.RtrStr_RBT.Text = "String"
        '
        'RtrInt_RBT
        '
        Me.RtrInt_RBT.Location = New System.Drawing.Point(8, 32)
        Me.RtrInt_RBT.Name = "RtrInt_RBT"
        Me.RtrInt_RBT.Size = New System.Drawing.Size(64, 16)
        Me.RtrInt_RBT.TabIndex = 2
        Me.RtrInt_RBT.Text = "Integer"
        '
        'ArgRBTs
        '
        Me.ArgRBTs.Controls.AddRange(New System.Windows.Forms.Control() {Me.ArgPList_RBT, Me.ArgList_RBT, Me.ArgStr_RBT, Me.ArgInt_RBT})
        Me.ArgRBTs.Location = New System.Drawing.Point(416, 128)
        Me.ArgRBTs.Name = "ArgRBTs"
        Me.ArgRBTs.Size = New System.Drawing.Size(136, 88)
        Me.ArgRBTs.TabIndex = 16
        Me.ArgRBTs.TabStop = False
        Me.ArgRBTs.Text = "引数のタイプ"
        '
        'ArgPList_RBT
        '
        Me.ArgPList_RBT.Enabled = False
        Me.ArgPList_RBT.Location = New System.Drawing.Point(8, 64)
        Me.ArgPList_RBT.Name = "ArgPList_RBT"
        Me.ArgPList_RBT.Size = New System.Drawing.Size(80, 16)
        Me.ArgPList_RBT.TabIndex = 3
        Me.ArgPList_RBT.Text = "PropList"
        '
        'ArgList_RBT
        '
        Me.ArgList_RBT.Enabled = False
        Me.ArgList_RBT.Location = New System.Drawing.Point(8, 48)
        Me.ArgList_RBT.Name = "ArgList_RBT"
        Me.ArgList_RBT.Size = New System.Drawing.Size(56, 16)
        Me.ArgList_RBT.TabIndex = 2
        Me.ArgList_RBT.Text = "List"
        '
        'ArgStr_RBT
        '
        Me.ArgStr_RBT.Location = New System.Drawing.Point(8, 32)
        Me.ArgStr_RBT.Name = "ArgStr_RBT"
        Me.ArgStr_RBT.Size = New System.Drawing.Size(56, 16)
        Me.ArgStr_RBT.TabIndex = 1
        Me.ArgStr_RBT.Text = "String"
        '
        'ArgInt_RBT
        '
        Me.ArgInt_RBT.Checked = True
        Me.ArgInt_RBT.Location = New System.Drawing.Point(8, 16)
        Me.ArgInt_RBT.Name = "ArgInt_RBT"
        Me.ArgInt_RBT.Size = New System.Drawing.Size(64, 16)
        Me.ArgInt_RBT.TabIndex = 0
        Me.ArgInt_RBT.TabStop = True
        Me.ArgInt_RBT.Text = "Integer"
        '
        'Arg_LBox
        '
        Me.Arg_LBox.ItemHeight = 12
        Me.Arg_LBox.Location = New System.Drawing.Point(200, 48)
        Me.Arg_LBox.Name = "Arg_LBox"
        Me.Arg_LBox.ScrollAlwaysVisible = True
        Me.Arg_LBox.Size = New System.Drawing.Size(200, 100)
        Me.Arg_LBox.TabIndex = 13
        '
        'MethodName_Box
        '
        Me.MethodName_Box.AllowDrop = True
        Me.MethodName_Box.Location = New System.Drawing.Point(8, 24)
        Me.MethodName_Box.Name = "MethodName_Box"
        Me.MethodName_Box.Size = New System.Drawing.Size(184, 19)
        Me.MethodName_Box.TabIndex = 10
        Me.MethodName_Box.Text = ""
        '
        'Label3
        '
        Me.Label3.Font = New System.Drawing.Font("ＭＳ Ｐゴシック", 9!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Label3.Location = New System.Drawing.Point(8, 8)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(168, 16)
        Me.Label3.TabIndex = 8
        Me.Label3.Text = "メソッドの名前"
        '
        'AddMethod_BT
        '
        Me.AddMethod_BT.Location = New System.Drawing.Point(8, 160)
        Me.AddMethod_BT.Name = "AddMethod_BT"
        Me.AddMethod_BT.Size = New System.Drawing.Size(184, 24)
        Me.AddMethod_BT.TabIndex = 7
        Me.AddMethod_BT.Text = "メソッドを追加する"
        '
        'Method_LBox
        '
        Me.Method_LBox.Font = New System.Drawing.Font("ＭＳ Ｐゴシック", 9!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Method_LBox.ItemHeight = 12
        Me.Method_LBox.Location = New System.Drawing.Point(8, 48)
        Me.Method_LBox.Name = "Method_LBox"
        Me.Method_LBox.ScrollAlwaysVisible = True
        Me.Method_LBox.Size = New System.Drawing.Size(184, 100)
        Me.Method_LBox.TabIndex = 5
        '
        'SaveConfig
        '
        Me.SaveConfig.Controls.AddRange(New System.Windows.Forms.Control() {Me.Explaination_Box, Me.SaveDirectry_BT, Me.SaveDirectry_Box, Me.Label4})
        Me.SaveConfig.Location = New System.Drawing.Point(4, 21)
        Me.SaveConfig.Name = "SaveConfig"
        Me.SaveConfig.Size = New System.Drawing.Size(568, 247)
        Me.SaveConfig.TabIndex = 2
        Me.SaveConfig.Text = "書き出しの設定"
        '
        'Explaination_Box
        '
        Me.Explaination_Box.CausesValidation = False
        Me.Explaination_Box.Font = New System.Drawing.Font("ＭＳ Ｐゴシック", 9!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Explaination_Box.Location = New System.Drawing.Point(8, 56)
        Me.Explaination_Box.Multiline = True
        Me.Explaination_Box.Name = "Explaination_Box"
        Me.Explaination_Box.ReadOnly = True
        Me.Explaination_Box.Size = New System.Drawing.Size(536, 144)
        Me.Explaination_Box.TabIndex = 3
        Me.Explaination_Box.Text = ""
        '
        'SaveDirectry_BT
        '
        Me.SaveDirectry_BT.Location = New System.Drawing.Point(488, 16)
        Me.SaveDirectry_BT.Name = "SaveDirectry_BT"
        Me.SaveDirectry_BT.Size = New System.Drawing.Size(56, 24)
        Me.SaveDirectry_BT.TabIndex = 2
        Me.SaveDirectry_BT.Text = "参照"
        '
        'SaveDirectry_Box
        '
        Me.SaveDirectry_Box.Location = New System.Drawing.Point(8, 24)
        Me.SaveDirectry_Box.Name = "SaveDirectry_Box"
        Me.SaveDirectry_Box.Size = New System.Drawing.Size(472, 19)
        Me.SaveDirectry_Box.TabIndex = 1
        Me.SaveDirectry_Box.Text = ""
        '
        'Label4
        '
        Me.Label4.Location = New System.Drawing.Point(8, 8)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(248, 16)
        Me.Label4.TabIndex = 0
        Me.Label4.Text = "ソースファイル書き出し先ディレクトリの設定"
        '
        'OpenFileDLG
        '
        Me.OpenFileDLG.Title = "ASE ファイルを開く"
        '
        'SaveFileDLG
        '
        Me.SaveFileDLG.DefaultExt = "txt"
        Me.SaveFileDLG.FileName = "ASEファイル.txt"
        Me.SaveFileDLG.Title = "ASE ファイルの保存"
        '
        'MenuBar
        '
        Me.MenuBar.MenuItems.AddRange(New System.Windows.Forms.MenuItem() {Me.MenuItem1, Me.MenuItem7})
        '
        'MenuItem1
        '
        Me.MenuItem1.Index = 0
        Me.MenuItem1.MenuItems.AddRange(New System.Windows.Forms.MenuItem() {Me.AboutXtraRecipe, Me.MenuItem4, Me.Menu_RecipeFileOpen, Me.Menu_RecipeSave, Me.Menu_RecipeSaveAs, Me.MenuItem2, Me.Menu_AppQuit})
        Me.MenuItem1.Text = "ファイル"
        '
        'AboutXtraRecipe
        '
        Me.AboutXtraRecipe.Index = 0
        Me.AboutXtraRecipe.Text = "XtraRecipeについて"
        '
        'MenuItem4
        '
        Me.MenuItem4.Index = 1
        Me.MenuItem4.Text = "-"
        '
        'Menu_RecipeFileOpen
        '
        Me.Menu_RecipeFileOpen.Index = 2
        Me.Menu_RecipeFileOpen.Shortcut = System.Windows.Forms.Shortcut.CtrlO
        Me.Menu_RecipeFileOpen.Text = "XtraRecipeファイルを開く"
        '
        'Menu_RecipeSave
        '
        Me.Menu_RecipeSave.Index = 3
        Me.Menu_RecipeSave.Shortcut = System.Windows.Forms.Shortcut.CtrlS
        Me.Menu_RecipeSave.Text = "XtraRecipeファイルを上書き保存"
        '
        'Menu_RecipeSaveAs
        '
        Me.Menu_RecipeSaveAs.Index = 4
        Me.Menu_RecipeSaveAs.Shortcut = System.Windows.Forms.Shortcut.CtrlShiftS
        Me.Menu_RecipeSaveAs.Text = "XtraRecipeファイルを別名で保存"
        '
        'MenuItem2
        '
        Me.MenuItem2.Index = 5
        Me.MenuItem2.Text = "-"
        '
        'Menu_AppQuit
        '
        Me.Menu_AppQuit.Index = 6
        Me.Menu_AppQuit.Shortcut = System.Windows.Forms.Shortcut.CtrlQ
        Me.Menu_AppQuit.Text = "XtraRecipeを終了する"
        '
        'MenuItem7
        '
        Me.MenuItem7.Index = 1
        Me.MenuItem7.MenuItems.AddRange(New System.Windows.Forms.MenuItem() {Me.Menu_MakeSource})
        Me.MenuItem7.Text = "書き出し"
        '
        'Menu_MakeSource
        '
        Me.Menu_MakeSource.Index = 0
        Me.Menu_MakeSource.Text = "ソースファイルを書き出し"
        '
        'XtraRecipe_Form
        '
        Me.AutoScaleBaseSize = New System.Drawing.Size(5, 12)
        Me.ClientSize = New System.Drawing.Size(594, 339)
        Me.Controls.AddRange(New System.Windows.Forms.Control() {Me.SetupTab, Me.Copyright, Me.Title})
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.Menu = Me.MenuBar
        Me.Name = "XtraRecipe_Form"
        Me.Text = "XtraRecipe"
        Me.SetupTab.ResumeLayout(False)
        Me.XtraTab.ResumeLayout(False)
        Me.MethodTab.ResumeLayout(False)
        Me.RtrRTBs.ResumeLayout(False)
        Me.ArgRBTs.ResumeLayout(False)
        Me.SaveConfig.ResumeLayout(False)
        Me.ResumeLayout(False)

    End Sub

#End Region

End Class
