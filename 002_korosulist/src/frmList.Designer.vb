<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmList
    Inherits System.Windows.Forms.Form

    'フォームがコンポーネントの一覧をクリーンアップするために dispose をオーバーライドします。
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        Try
            If disposing AndAlso components IsNot Nothing Then
                components.Dispose()
            End If
        Finally
            MyBase.Dispose(disposing)
        End Try
    End Sub

    'Windows フォーム デザイナーで必要です。
    Private components As System.ComponentModel.IContainer

    'メモ: 以下のプロシージャは Windows フォーム デザイナーで必要です。
    'Windows フォーム デザイナーを使用して変更できます。  
    'コード エディターを使って変更しないでください。
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container
        Dim DataGridViewCellStyle1 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmList))
        Me.lstProcessSearchList = New System.Windows.Forms.ListBox
        Me.mnuProcessList = New System.Windows.Forms.ContextMenuStrip(Me.components)
        Me.mnuProcessAdd = New System.Windows.Forms.ToolStripMenuItem
        Me.mnuProcessChn = New System.Windows.Forms.ToolStripMenuItem
        Me.mnuProcessDel = New System.Windows.Forms.ToolStripMenuItem
        Me.ListToolTip = New System.Windows.Forms.ToolTip(Me.components)
        Me.CloseButton = New System.Windows.Forms.Button
        Me.lstProcessList = New System.Windows.Forms.ListBox
        Me.lstTaskSearchList = New System.Windows.Forms.ListBox
        Me.lstTaskList = New System.Windows.Forms.ListBox
        Me.TabControl1 = New System.Windows.Forms.TabControl
        Me.TabPage1 = New System.Windows.Forms.TabPage
        Me.TabPage2 = New System.Windows.Forms.TabPage
        Me.grdSearchList = New System.Windows.Forms.DataGridView
        Me.btnTest = New System.Windows.Forms.Button
        Me.MainMenu1 = New System.Windows.Forms.MainMenu(Me.components)
        Me.MenuItem1 = New System.Windows.Forms.MenuItem
        Me.mnuMenuEnd = New System.Windows.Forms.MenuItem
        Me.MenuItem2 = New System.Windows.Forms.MenuItem
        Me.mnuMainLayerAdd = New System.Windows.Forms.MenuItem
        Me.mnuMainLayerChange = New System.Windows.Forms.MenuItem
        Me.mnuMainLayerDelete = New System.Windows.Forms.MenuItem
        Me.SplitContainer1 = New System.Windows.Forms.SplitContainer
        Me.lblVer = New System.Windows.Forms.Label
        Me.btnReload = New System.Windows.Forms.Button
        Me.mnuProcessList.SuspendLayout()
        Me.TabControl1.SuspendLayout()
        Me.TabPage1.SuspendLayout()
        Me.TabPage2.SuspendLayout()
        CType(Me.grdSearchList, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SplitContainer1.Panel1.SuspendLayout()
        Me.SplitContainer1.Panel2.SuspendLayout()
        Me.SplitContainer1.SuspendLayout()
        Me.SuspendLayout()
        '
        'lstProcessSearchList
        '
        Me.lstProcessSearchList.Cursor = System.Windows.Forms.Cursors.Default
        Me.lstProcessSearchList.FormattingEnabled = True
        Me.lstProcessSearchList.ItemHeight = 12
        Me.lstProcessSearchList.Location = New System.Drawing.Point(0, 155)
        Me.lstProcessSearchList.Name = "lstProcessSearchList"
        Me.lstProcessSearchList.Size = New System.Drawing.Size(128, 64)
        Me.lstProcessSearchList.TabIndex = 1
        Me.ListToolTip.SetToolTip(Me.lstProcessSearchList, "落したいウィンドウやアプリケーションのリストです。" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "メニューバーのリストから追加を選択す" & _
                        "るか、" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "この場所で右クリックから追加を選択すれば、" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "どんどん追加していくことが出来ます。")
        Me.lstProcessSearchList.Visible = False
        '
        'mnuProcessList
        '
        Me.mnuProcessList.Font = New System.Drawing.Font("ＭＳ Ｐゴシック", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.mnuProcessList.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.mnuProcessAdd, Me.mnuProcessChn, Me.mnuProcessDel})
        Me.mnuProcessList.Name = "mnuList"
        Me.mnuProcessList.Size = New System.Drawing.Size(133, 70)
        '
        'mnuProcessAdd
        '
        Me.mnuProcessAdd.Name = "mnuProcessAdd"
        Me.mnuProcessAdd.ShortcutKeys = CType((System.Windows.Forms.Keys.Control Or System.Windows.Forms.Keys.A), System.Windows.Forms.Keys)
        Me.mnuProcessAdd.Size = New System.Drawing.Size(132, 22)
        Me.mnuProcessAdd.Text = "追加"
        '
        'mnuProcessChn
        '
        Me.mnuProcessChn.Name = "mnuProcessChn"
        Me.mnuProcessChn.ShortcutKeys = CType((System.Windows.Forms.Keys.Control Or System.Windows.Forms.Keys.S), System.Windows.Forms.Keys)
        Me.mnuProcessChn.Size = New System.Drawing.Size(132, 22)
        Me.mnuProcessChn.Text = "変更"
        '
        'mnuProcessDel
        '
        Me.mnuProcessDel.Name = "mnuProcessDel"
        Me.mnuProcessDel.ShortcutKeys = CType((System.Windows.Forms.Keys.Control Or System.Windows.Forms.Keys.D), System.Windows.Forms.Keys)
        Me.mnuProcessDel.Size = New System.Drawing.Size(132, 22)
        Me.mnuProcessDel.Text = "削除"
        '
        'ListToolTip
        '
        Me.ListToolTip.AutoPopDelay = 50000
        Me.ListToolTip.InitialDelay = 500
        Me.ListToolTip.IsBalloon = True
        Me.ListToolTip.ReshowDelay = 100
        Me.ListToolTip.ToolTipIcon = System.Windows.Forms.ToolTipIcon.Info
        '
        'CloseButton
        '
        Me.CloseButton.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.CloseButton.Cursor = System.Windows.Forms.Cursors.Hand
        Me.CloseButton.Location = New System.Drawing.Point(324, 416)
        Me.CloseButton.Name = "CloseButton"
        Me.CloseButton.Size = New System.Drawing.Size(75, 23)
        Me.CloseButton.TabIndex = 2
        Me.CloseButton.Text = "閉じる"
        Me.ListToolTip.SetToolTip(Me.CloseButton, "殺すリストを閉じる時、ここを押してください。")
        Me.CloseButton.UseVisualStyleBackColor = True
        '
        'lstProcessList
        '
        Me.lstProcessList.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
                    Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.lstProcessList.Cursor = System.Windows.Forms.Cursors.Default
        Me.lstProcessList.DrawMode = System.Windows.Forms.DrawMode.OwnerDrawFixed
        Me.lstProcessList.FormattingEnabled = True
        Me.lstProcessList.ItemHeight = 12
        Me.lstProcessList.Location = New System.Drawing.Point(6, 6)
        Me.lstProcessList.Name = "lstProcessList"
        Me.lstProcessList.Size = New System.Drawing.Size(380, 352)
        Me.lstProcessList.Sorted = True
        Me.lstProcessList.TabIndex = 2
        Me.ListToolTip.SetToolTip(Me.lstProcessList, "タイトル斬りが出来るものの一覧です。" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "落したいものを、ダブルクリックすると殺すリストに追加できます。")
        '
        'lstTaskSearchList
        '
        Me.lstTaskSearchList.Cursor = System.Windows.Forms.Cursors.Default
        Me.lstTaskSearchList.FormattingEnabled = True
        Me.lstTaskSearchList.ItemHeight = 12
        Me.lstTaskSearchList.Location = New System.Drawing.Point(0, 73)
        Me.lstTaskSearchList.Name = "lstTaskSearchList"
        Me.lstTaskSearchList.Size = New System.Drawing.Size(128, 76)
        Me.lstTaskSearchList.TabIndex = 1
        Me.ListToolTip.SetToolTip(Me.lstTaskSearchList, "落したいウィンドウやアプリケーションのリストです。" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "メニューバーのリストから追加を選択す" & _
                        "るか、" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "この場所で右クリックから追加を選択すれば、" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "どんどん追加していくことが出来ます。")
        Me.lstTaskSearchList.Visible = False
        '
        'lstTaskList
        '
        Me.lstTaskList.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
                    Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.lstTaskList.ContextMenuStrip = Me.mnuProcessList
        Me.lstTaskList.Cursor = System.Windows.Forms.Cursors.Default
        Me.lstTaskList.DrawMode = System.Windows.Forms.DrawMode.OwnerDrawFixed
        Me.lstTaskList.FormattingEnabled = True
        Me.lstTaskList.ItemHeight = 12
        Me.lstTaskList.Location = New System.Drawing.Point(6, 6)
        Me.lstTaskList.Name = "lstTaskList"
        Me.lstTaskList.Size = New System.Drawing.Size(380, 352)
        Me.lstTaskList.Sorted = True
        Me.lstTaskList.TabIndex = 2
        Me.ListToolTip.SetToolTip(Me.lstTaskList, "プロセス斬りが出来るものの一覧です。" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "落したいものを、ダブルクリックすると殺すリストに追加できます。")
        '
        'TabControl1
        '
        Me.TabControl1.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
                    Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.TabControl1.Controls.Add(Me.TabPage1)
        Me.TabControl1.Controls.Add(Me.TabPage2)
        Me.TabControl1.Cursor = System.Windows.Forms.Cursors.Hand
        Me.TabControl1.Location = New System.Drawing.Point(2, 3)
        Me.TabControl1.Name = "TabControl1"
        Me.TabControl1.SelectedIndex = 0
        Me.TabControl1.Size = New System.Drawing.Size(400, 407)
        Me.TabControl1.TabIndex = 4
        Me.ListToolTip.SetToolTip(Me.TabControl1, "タイトル斬りができるものと、プロセス斬りができるものの一覧を" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "切り替えて表示します。")
        '
        'TabPage1
        '
        Me.TabPage1.Controls.Add(Me.lstProcessList)
        Me.TabPage1.Cursor = System.Windows.Forms.Cursors.Default
        Me.TabPage1.Location = New System.Drawing.Point(4, 21)
        Me.TabPage1.Name = "TabPage1"
        Me.TabPage1.Padding = New System.Windows.Forms.Padding(3)
        Me.TabPage1.Size = New System.Drawing.Size(392, 382)
        Me.TabPage1.TabIndex = 0
        Me.TabPage1.Text = "タイトル斬り"
        Me.TabPage1.UseVisualStyleBackColor = True
        '
        'TabPage2
        '
        Me.TabPage2.Controls.Add(Me.lstTaskList)
        Me.TabPage2.Cursor = System.Windows.Forms.Cursors.Default
        Me.TabPage2.Location = New System.Drawing.Point(4, 21)
        Me.TabPage2.Name = "TabPage2"
        Me.TabPage2.Padding = New System.Windows.Forms.Padding(3)
        Me.TabPage2.Size = New System.Drawing.Size(392, 382)
        Me.TabPage2.TabIndex = 1
        Me.TabPage2.Text = "プロセス斬り"
        Me.TabPage2.UseVisualStyleBackColor = True
        '
        'grdSearchList
        '
        Me.grdSearchList.AllowUserToAddRows = False
        Me.grdSearchList.AllowUserToDeleteRows = False
        Me.grdSearchList.AllowUserToResizeRows = False
        Me.grdSearchList.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.grdSearchList.ContextMenuStrip = Me.mnuProcessList
        Me.grdSearchList.Cursor = System.Windows.Forms.Cursors.Default
        Me.grdSearchList.Dock = System.Windows.Forms.DockStyle.Fill
        Me.grdSearchList.Location = New System.Drawing.Point(0, 0)
        Me.grdSearchList.Name = "grdSearchList"
        Me.grdSearchList.ReadOnly = True
        DataGridViewCellStyle1.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        DataGridViewCellStyle1.BackColor = System.Drawing.SystemColors.Control
        DataGridViewCellStyle1.Font = New System.Drawing.Font("ＭＳ Ｐゴシック", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        DataGridViewCellStyle1.ForeColor = System.Drawing.SystemColors.WindowText
        DataGridViewCellStyle1.SelectionBackColor = System.Drawing.Color.Crimson
        DataGridViewCellStyle1.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle1.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me.grdSearchList.RowHeadersDefaultCellStyle = DataGridViewCellStyle1
        Me.grdSearchList.RowHeadersVisible = False
        Me.grdSearchList.RowTemplate.Height = 21
        Me.grdSearchList.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.FullRowSelect
        Me.grdSearchList.Size = New System.Drawing.Size(201, 442)
        Me.grdSearchList.TabIndex = 5
        Me.ListToolTip.SetToolTip(Me.grdSearchList, "ここで右クリックすると、手動でリストへ追加ができます。" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "またリストの既存項目の編集や削除もできます。")
        '
        'btnTest
        '
        Me.btnTest.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btnTest.Cursor = System.Windows.Forms.Cursors.Hand
        Me.btnTest.Location = New System.Drawing.Point(243, 416)
        Me.btnTest.Name = "btnTest"
        Me.btnTest.Size = New System.Drawing.Size(75, 23)
        Me.btnTest.TabIndex = 5
        Me.btnTest.Text = "試し斬り"
        Me.ListToolTip.SetToolTip(Me.btnTest, "リストに登録したものが落とせるかどうかテストします。" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "クリックすると、kiru.exe が立ち上がって、リスト上のものを" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "即座に終了させます。")
        Me.btnTest.UseVisualStyleBackColor = True
        '
        'MainMenu1
        '
        Me.MainMenu1.MenuItems.AddRange(New System.Windows.Forms.MenuItem() {Me.MenuItem1, Me.MenuItem2})
        '
        'MenuItem1
        '
        Me.MenuItem1.Index = 0
        Me.MenuItem1.MenuItems.AddRange(New System.Windows.Forms.MenuItem() {Me.mnuMenuEnd})
        Me.MenuItem1.Text = "ファイル"
        '
        'mnuMenuEnd
        '
        Me.mnuMenuEnd.Index = 0
        Me.mnuMenuEnd.Shortcut = System.Windows.Forms.Shortcut.CtrlX
        Me.mnuMenuEnd.Text = "終了"
        '
        'MenuItem2
        '
        Me.MenuItem2.Index = 1
        Me.MenuItem2.MenuItems.AddRange(New System.Windows.Forms.MenuItem() {Me.mnuMainLayerAdd, Me.mnuMainLayerChange, Me.mnuMainLayerDelete})
        Me.MenuItem2.Text = "リスト"
        '
        'mnuMainLayerAdd
        '
        Me.mnuMainLayerAdd.Index = 0
        Me.mnuMainLayerAdd.Shortcut = System.Windows.Forms.Shortcut.CtrlA
        Me.mnuMainLayerAdd.Text = "追加"
        '
        'mnuMainLayerChange
        '
        Me.mnuMainLayerChange.Index = 1
        Me.mnuMainLayerChange.Shortcut = System.Windows.Forms.Shortcut.CtrlS
        Me.mnuMainLayerChange.Text = "変更"
        '
        'mnuMainLayerDelete
        '
        Me.mnuMainLayerDelete.Index = 2
        Me.mnuMainLayerDelete.Shortcut = System.Windows.Forms.Shortcut.CtrlD
        Me.mnuMainLayerDelete.Text = "削除"
        '
        'SplitContainer1
        '
        Me.SplitContainer1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.SplitContainer1.Location = New System.Drawing.Point(0, 0)
        Me.SplitContainer1.Name = "SplitContainer1"
        '
        'SplitContainer1.Panel1
        '
        Me.SplitContainer1.Panel1.Controls.Add(Me.lstTaskSearchList)
        Me.SplitContainer1.Panel1.Controls.Add(Me.lstProcessSearchList)
        Me.SplitContainer1.Panel1.Controls.Add(Me.grdSearchList)
        '
        'SplitContainer1.Panel2
        '
        Me.SplitContainer1.Panel2.Controls.Add(Me.btnReload)
        Me.SplitContainer1.Panel2.Controls.Add(Me.lblVer)
        Me.SplitContainer1.Panel2.Controls.Add(Me.btnTest)
        Me.SplitContainer1.Panel2.Controls.Add(Me.TabControl1)
        Me.SplitContainer1.Panel2.Controls.Add(Me.CloseButton)
        Me.SplitContainer1.Size = New System.Drawing.Size(607, 442)
        Me.SplitContainer1.SplitterDistance = 201
        Me.SplitContainer1.TabIndex = 6
        '
        'lblVer
        '
        Me.lblVer.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.lblVer.AutoSize = True
        Me.lblVer.Location = New System.Drawing.Point(10, 421)
        Me.lblVer.Name = "lblVer"
        Me.lblVer.Size = New System.Drawing.Size(25, 12)
        Me.lblVer.TabIndex = 6
        Me.lblVer.Text = "Ver."
        '
        'btnReload
        '
        Me.btnReload.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btnReload.Cursor = System.Windows.Forms.Cursors.Hand
        Me.btnReload.Location = New System.Drawing.Point(162, 416)
        Me.btnReload.Name = "btnReload"
        Me.btnReload.Size = New System.Drawing.Size(75, 23)
        Me.btnReload.TabIndex = 7
        Me.btnReload.Text = "再読み込み"
        Me.ListToolTip.SetToolTip(Me.btnReload, "タイトル斬りとプロセス斬りの一覧を、" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "再読み込みします。")
        Me.btnReload.UseVisualStyleBackColor = True
        '
        'frmList
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 12.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(607, 442)
        Me.Controls.Add(Me.SplitContainer1)
        Me.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.Menu = Me.MainMenu1
        Me.Font = New System.Drawing.Font("ＭＳ Ｐゴシック", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.Name = "frmList"
        Me.Text = "殺すリスト"
        Me.ListToolTip.SetToolTip(Me, "kiru.exe で落としたいウィンドウ・アプリケーション名を" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "追加します。")
        Me.mnuProcessList.ResumeLayout(False)
        Me.TabControl1.ResumeLayout(False)
        Me.TabPage1.ResumeLayout(False)
        Me.TabPage2.ResumeLayout(False)
        CType(Me.grdSearchList, System.ComponentModel.ISupportInitialize).EndInit()
        Me.SplitContainer1.Panel1.ResumeLayout(False)
        Me.SplitContainer1.Panel2.ResumeLayout(False)
        Me.SplitContainer1.Panel2.PerformLayout()
        Me.SplitContainer1.ResumeLayout(False)
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents lstProcessSearchList As System.Windows.Forms.ListBox
    Friend WithEvents mnuProcessList As System.Windows.Forms.ContextMenuStrip
    Friend WithEvents mnuProcessAdd As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuProcessChn As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuProcessDel As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ListToolTip As System.Windows.Forms.ToolTip
    Friend WithEvents MainMenu1 As System.Windows.Forms.MainMenu
    Friend WithEvents MenuItem1 As System.Windows.Forms.MenuItem
    Friend WithEvents mnuMenuEnd As System.Windows.Forms.MenuItem
    Friend WithEvents MenuItem2 As System.Windows.Forms.MenuItem
    Friend WithEvents mnuMainLayerAdd As System.Windows.Forms.MenuItem
    Friend WithEvents mnuMainLayerChange As System.Windows.Forms.MenuItem
    Friend WithEvents mnuMainLayerDelete As System.Windows.Forms.MenuItem
    Friend WithEvents CloseButton As System.Windows.Forms.Button
    Friend WithEvents lstProcessList As System.Windows.Forms.ListBox
    Friend WithEvents TabControl1 As System.Windows.Forms.TabControl
    Friend WithEvents TabPage1 As System.Windows.Forms.TabPage
    Friend WithEvents TabPage2 As System.Windows.Forms.TabPage
    Friend WithEvents lstTaskSearchList As System.Windows.Forms.ListBox
    Friend WithEvents lstTaskList As System.Windows.Forms.ListBox
    Friend WithEvents grdSearchList As System.Windows.Forms.DataGridView
    Friend WithEvents SplitContainer1 As System.Windows.Forms.SplitContainer
    Friend WithEvents btnTest As System.Windows.Forms.Button
    Friend WithEvents lblVer As System.Windows.Forms.Label
    Friend WithEvents btnReload As System.Windows.Forms.Button

End Class
