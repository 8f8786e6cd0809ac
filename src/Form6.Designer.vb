Imports System.ComponentModel
Imports System.Windows.Forms

<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class Form6
    Inherits System.Windows.Forms.Form

    'フォームがコンポーネントの一覧をクリーンアップするために dispose をオーバーライドします。
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        If disposing AndAlso components IsNot Nothing Then
            components.Dispose()
        End If
        MyBase.Dispose(disposing)
    End Sub

    'Windows フォーム デザイナーで必要です。
    Private components As System.ComponentModel.IContainer

    'メモ: 以下のプロシージャは Windows フォーム デザイナーで必要です。
    'Windows フォーム デザイナーを使用して変更できます。  
    'コード エディターを使って変更しないでください。
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Dim TreeNode1 As System.Windows.Forms.TreeNode = New System.Windows.Forms.TreeNode("OverflowCheckerとは")
        Dim TreeNode47 As System.Windows.Forms.TreeNode = New System.Windows.Forms.TreeNode("OverflowCheckerの動作に関して")
        Dim TreeNode2 As System.Windows.Forms.TreeNode = New System.Windows.Forms.TreeNode("OverflowChecker概要", New System.Windows.Forms.TreeNode() {TreeNode1, TreeNode47})
        Dim TreeNode7 As System.Windows.Forms.TreeNode = New System.Windows.Forms.TreeNode("InDesignの起動との関係")
        Dim TreeNode8 As System.Windows.Forms.TreeNode = New System.Windows.Forms.TreeNode("OverflowChecerの複数起動に関して")
        Dim TreeNode6 As System.Windows.Forms.TreeNode = New System.Windows.Forms.TreeNode("起動に関するヘルプ", New System.Windows.Forms.TreeNode() {TreeNode7, TreeNode8})
        Dim TreeNode9 As System.Windows.Forms.TreeNode = New System.Windows.Forms.TreeNode("処理の手順は？")
        Dim TreeNode10 As System.Windows.Forms.TreeNode = New System.Windows.Forms.TreeNode("処理モードとは？")
        Dim TreeNode11 As System.Windows.Forms.TreeNode = New System.Windows.Forms.TreeNode("あふれをどのように表示するのか？")
        Dim TreeNode49 As System.Windows.Forms.TreeNode = New System.Windows.Forms.TreeNode("内容のプレビューに関して")
        Dim TreeNode13 As System.Windows.Forms.TreeNode = New System.Windows.Forms.TreeNode("あふれチェックに時間がかかるときは...")
        Dim TreeNode14 As System.Windows.Forms.TreeNode = New System.Windows.Forms.TreeNode("フォームの描画が乱れてしまったときには？")
        Dim TreeNode15 As System.Windows.Forms.TreeNode = New System.Windows.Forms.TreeNode("処理を中断したいときには？.")
        Dim TreeNode17 As System.Windows.Forms.TreeNode = New System.Windows.Forms.TreeNode("ページ外にあるオブジェクトに関して")
        Dim TreeNode12 As System.Windows.Forms.TreeNode = New System.Windows.Forms.TreeNode("処理に関するヘルプ", New System.Windows.Forms.TreeNode() {TreeNode9, TreeNode10, TreeNode11, TreeNode49, TreeNode13, TreeNode14, TreeNode15, TreeNode17})
        Dim TreeNode3 As System.Windows.Forms.TreeNode = New System.Windows.Forms.TreeNode("操作に関するヘルプ", New System.Windows.Forms.TreeNode() {TreeNode6, TreeNode12})
        Dim TreeNode18 As System.Windows.Forms.TreeNode = New System.Windows.Forms.TreeNode("試用は何回まで起動可能？")
        Dim TreeNode19 As System.Windows.Forms.TreeNode = New System.Windows.Forms.TreeNode("ユーザー登録の方法は？")
        Dim TreeNode16 As System.Windows.Forms.TreeNode = New System.Windows.Forms.TreeNode("ユーザー登録に関するヘルプ", New System.Windows.Forms.TreeNode() {TreeNode18, TreeNode19})
        Dim TreeNode24 As System.Windows.Forms.TreeNode = New System.Windows.Forms.TreeNode("必須環境")
        Dim TreeNode25 As System.Windows.Forms.TreeNode = New System.Windows.Forms.TreeNode("インストールなどに関して")
        Dim TreeNode26 As System.Windows.Forms.TreeNode = New System.Windows.Forms.TreeNode("アンインストールに関して")
        Dim TreeNode27 As System.Windows.Forms.TreeNode = New System.Windows.Forms.TreeNode("必須ファイル構成")
        Dim TreeNode28 As System.Windows.Forms.TreeNode = New System.Windows.Forms.TreeNode("画面解像度に関して")
        Dim TreeNode23 As System.Windows.Forms.TreeNode = New System.Windows.Forms.TreeNode("動作環境に関するヘルプ", New System.Windows.Forms.TreeNode() {TreeNode24, TreeNode25, TreeNode26, TreeNode27, TreeNode28})
        Dim TreeNode30 As System.Windows.Forms.TreeNode = New System.Windows.Forms.TreeNode("バージョンアップ時の対応に関して")
        Dim TreeNode31 As System.Windows.Forms.TreeNode = New System.Windows.Forms.TreeNode("別のInDesignのバージョン用の開発に関して")
        Dim TreeNode29 As System.Windows.Forms.TreeNode = New System.Windows.Forms.TreeNode("バージョンアップ等に関するヘルプ", New System.Windows.Forms.TreeNode() {TreeNode30, TreeNode31})
        Dim TreeNode33 As System.Windows.Forms.TreeNode = New System.Windows.Forms.TreeNode("組版効率化ツールのご案内")
        Dim TreeNode32 As System.Windows.Forms.TreeNode = New System.Windows.Forms.TreeNode("弊社開発製品のご案内", New System.Windows.Forms.TreeNode() {TreeNode33})
        Dim TreeNode48 As System.Windows.Forms.TreeNode = New System.Windows.Forms.TreeNode("サポートに体制に関して")
        Dim TreeNode21 As System.Windows.Forms.TreeNode = New System.Windows.Forms.TreeNode("サポートに関するヘルプ", New System.Windows.Forms.TreeNode() {TreeNode48})
        Dim TreeNode22 As System.Windows.Forms.TreeNode = New System.Windows.Forms.TreeNode("各種ヘルプ", New System.Windows.Forms.TreeNode() {TreeNode3, TreeNode16, TreeNode23, TreeNode29, TreeNode32, TreeNode21})
        Dim TreeNode46 As System.Windows.Forms.TreeNode = New System.Windows.Forms.TreeNode("OverflowChecker総合ヘルプ", New System.Windows.Forms.TreeNode() {TreeNode2, TreeNode22})
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(Form6))
        Me.SplitContainer1 = New System.Windows.Forms.SplitContainer()
        Me.TreeView1 = New System.Windows.Forms.TreeView()
        Me.RichTextBox1 = New System.Windows.Forms.RichTextBox()
        Me.SplitContainer1.Panel1.SuspendLayout()
        Me.SplitContainer1.Panel2.SuspendLayout()
        Me.SplitContainer1.SuspendLayout()
        Me.SuspendLayout()
        '
        'SplitContainer1
        '
        Me.SplitContainer1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.SplitContainer1.Location = New System.Drawing.Point(0, 0)
        Me.SplitContainer1.Name = "SplitContainer1"
        '
        'SplitContainer1.Panel1
        '
        Me.SplitContainer1.Panel1.BackColor = System.Drawing.Color.Gainsboro
        Me.SplitContainer1.Panel1.Controls.Add(Me.TreeView1)
        '
        'SplitContainer1.Panel2
        '
        Me.SplitContainer1.Panel2.BackColor = System.Drawing.Color.WhiteSmoke
        Me.SplitContainer1.Panel2.Controls.Add(Me.RichTextBox1)
        Me.SplitContainer1.Size = New System.Drawing.Size(966, 852)
        Me.SplitContainer1.SplitterDistance = 334
        Me.SplitContainer1.TabIndex = 0
        '
        'TreeView1
        '
        Me.TreeView1.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.TreeView1.Location = New System.Drawing.Point(12, 12)
        Me.TreeView1.Name = "TreeView1"
        TreeNode1.Name = "概要Child_01"
        TreeNode1.Text = "OverflowCheckerとは"
        TreeNode47.Name = "概要Child_02"
        TreeNode47.Text = "OverflowCheckerの動作に関して"
        TreeNode2.Name = "概要Parent"
        TreeNode2.Text = "OverflowChecker概要"
        TreeNode7.Name = "起動Child_01"
        TreeNode7.Text = "InDesignの起動との関係"
        TreeNode8.Name = "起動Child_02"
        TreeNode8.Text = "OverflowChecerの複数起動に関して"
        TreeNode6.Name = "起動Parent"
        TreeNode6.Text = "起動に関するヘルプ"
        TreeNode9.Name = "処理Child_01"
        TreeNode9.Text = "処理の手順は？"
        TreeNode10.Name = "処理Child_02"
        TreeNode10.Text = "処理モードとは？"
        TreeNode11.Name = "処理Child_03"
        TreeNode11.Text = "あふれをどのように表示するのか？"
        TreeNode49.Name = "処理Child_03_補足"
        TreeNode49.Text = "内容のプレビューに関して"
        TreeNode13.Name = "処理Child_04"
        TreeNode13.Text = "あふれチェックに時間がかかるときは..."
        TreeNode14.Name = "処理Child_05"
        TreeNode14.Text = "フォームの描画が乱れてしまったときには？"
        TreeNode15.Name = "処理Child_06"
        TreeNode15.Text = "処理を中断したいときには？."
        TreeNode17.Name = "処理Child_07"
        TreeNode17.Text = "ページ外にあるオブジェクトに関して"
        TreeNode12.Name = "処理Parent"
        TreeNode12.Text = "処理に関するヘルプ"
        TreeNode3.Name = "操作Parent"
        TreeNode3.Text = "操作に関するヘルプ"
        TreeNode18.Name = "登録Child_01"
        TreeNode18.Text = "試用は何回まで起動可能？"
        TreeNode19.Name = "登録Child_02"
        TreeNode19.Text = "ユーザー登録の方法は？"
        TreeNode16.Name = "登録Parent"
        TreeNode16.Text = "ユーザー登録に関するヘルプ"
        TreeNode24.Name = "動作Child_01"
        TreeNode24.Text = "必須環境"
        TreeNode25.Name = "動作Child_02"
        TreeNode25.Text = "インストールなどに関して"
        TreeNode26.Name = "動作Child_03"
        TreeNode26.Text = "アンインストールに関して"
        TreeNode27.Name = "動作Child_04"
        TreeNode27.Text = "必須ファイル構成"
        TreeNode28.Name = "動作Child_05"
        TreeNode28.Text = "画面解像度に関して"
        TreeNode23.Name = "動作Parent"
        TreeNode23.Text = "動作環境に関するヘルプ"
        TreeNode30.Name = "バージョンChild_01"
        TreeNode30.Text = "バージョンアップ時の対応に関して"
        TreeNode31.Name = "バージョンChild_02"
        TreeNode31.Text = "別のInDesignのバージョン用の開発に関して"
        TreeNode29.Name = "バージョンParent"
        TreeNode29.Text = "バージョンアップ等に関するヘルプ"
        TreeNode33.Name = "案内Child_01"
        TreeNode33.Text = "組版効率化ツールのご案内"
        TreeNode32.Name = "案内Parent"
        TreeNode32.Text = "弊社開発製品のご案内"
        TreeNode48.Name = "サポートChild_01"
        TreeNode48.Text = "サポートに体制に関して"
        TreeNode21.Name = "サポートParent"
        TreeNode21.Text = "サポートに関するヘルプ"
        TreeNode22.Name = "ヘルプParent"
        TreeNode22.Text = "各種ヘルプ"
        TreeNode46.Name = "総合Parent"
        TreeNode46.NodeFont = New System.Drawing.Font("MS UI Gothic", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        TreeNode46.Text = "OverflowChecker総合ヘルプ"
        Me.TreeView1.Nodes.AddRange(New System.Windows.Forms.TreeNode() {TreeNode46})
        Me.TreeView1.Size = New System.Drawing.Size(309, 813)
        Me.TreeView1.TabIndex = 0
        '
        'RichTextBox1
        '
        Me.RichTextBox1.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.RichTextBox1.Font = New System.Drawing.Font("MS UI Gothic", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.RichTextBox1.Location = New System.Drawing.Point(12, 12)
        Me.RichTextBox1.Margin = New System.Windows.Forms.Padding(20)
        Me.RichTextBox1.Name = "RichTextBox1"
        Me.RichTextBox1.ScrollBars = System.Windows.Forms.RichTextBoxScrollBars.Vertical
        Me.RichTextBox1.Size = New System.Drawing.Size(604, 813)
        Me.RichTextBox1.TabIndex = 0
        Me.RichTextBox1.Text = ""
        '
        'Form6
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 12.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.Color.White
        Me.ClientSize = New System.Drawing.Size(966, 852)
        Me.Controls.Add(Me.SplitContainer1)
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.MaximizeBox = False
        Me.Name = "Form6"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "OverflowChecker総合ヘルプ"
        Me.TopMost = True
        Me.SplitContainer1.Panel1.ResumeLayout(False)
        Me.SplitContainer1.Panel2.ResumeLayout(False)
        Me.SplitContainer1.ResumeLayout(False)
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents SplitContainer1 As System.Windows.Forms.SplitContainer
    Friend WithEvents TreeView1 As System.Windows.Forms.TreeView
    Friend WithEvents RichTextBox1 As System.Windows.Forms.RichTextBox
End Class
