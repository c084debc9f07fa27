<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class Form1
    Inherits System.Windows.Forms.Form

    'Form は、コンポーネントの一覧をクリーンアップするために dispose をオーバーライドします。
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

    Friend WithEvents _B_Connect As System.Windows.Forms.Button
    Friend WithEvents _B_Execute As System.Windows.Forms.Button
    Friend WithEvents _B_Fold As System.Windows.Forms.Button  '縮小
    Friend WithEvents _B_Read As System.Windows.Forms.Button
    Friend WithEvents _B_Replace As System.Windows.Forms.Button
    Friend WithEvents _B_ToHan As System.Windows.Forms.Button
    Friend WithEvents _B_ToZen As System.Windows.Forms.Button
    Friend WithEvents _B_Update As System.Windows.Forms.Button
    Friend WithEvents _B_Vacu As System.Windows.Forms.Button
    Friend WithEvents _CbBx_DB As System.Windows.Forms.ComboBox
    Friend WithEvents _CbBx_Execute As System.Windows.Forms.ComboBox
    Friend WithEvents _CbBx_Read As System.Windows.Forms.ComboBox
    Friend WithEvents _CMSCon As System.Windows.Forms.ContextMenuStrip
    Friend WithEvents _CMSDB As System.Windows.Forms.ContextMenuStrip
    Friend WithEvents _CMSDGV As System.Windows.Forms.ContextMenuStrip
    Friend WithEvents _CMSTab As System.Windows.Forms.ContextMenuStrip
    Friend WithEvents _CMSUpd As System.Windows.Forms.ContextMenuStrip
    Friend WithEvents _DGV_00 As OzDGV.OzDGV
    Friend WithEvents _DGV_Fld As OzDGV.OzDGV
    Friend WithEvents _L2 As System.Windows.Forms.Label
    Friend WithEvents _L3 As System.Windows.Forms.Label
    Friend WithEvents _L4 As System.Windows.Forms.Label
    Friend WithEvents _L6 As System.Windows.Forms.Label
    Friend WithEvents _LB_Tbl As System.Windows.Forms.ListBox
    Friend WithEvents _MI_CloseTab As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents _MI_Cpy As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents _MI_Del As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents _MI_Ins As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents _MI_Pst As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents _MI_Pst2 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents _MI_Sel As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents _MI_SelDB As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents _MI_Upd As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents _OFDlg As System.Windows.Forms.OpenFileDialog
    Friend WithEvents _P As System.Windows.Forms.Panel
    Friend WithEvents _Prg As System.Windows.Forms.ToolStripProgressBar
    Friend WithEvents _SC1 As System.Windows.Forms.SplitContainer
    Friend WithEvents _SC2 As System.Windows.Forms.SplitContainer
    Friend WithEvents _Sts As System.Windows.Forms.StatusStrip
    Friend WithEvents _StsMsg As System.Windows.Forms.ToolStripStatusLabel
    Friend WithEvents _TB_Mod As System.Windows.Forms.TextBox
    Friend WithEvents _TB_Org As System.Windows.Forms.TextBox
    Friend WithEvents _TC As System.Windows.Forms.TabControl
    Friend WithEvents _TP00 As System.Windows.Forms.TabPage
    Friend WithEvents _B_BtmRow As System.Windows.Forms.Button
    Friend WithEvents _B_TopRow As System.Windows.Forms.Button
    Friend WithEvents _MI_EditDB As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents _MI_EditCon As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents _Sep02 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents _Sep01 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents _MI_ReReadDB As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents _Sep03 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents _MI_EditUpd As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents _MI_ReReadUpd As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents _MI_ReReadCon As System.Windows.Forms.ToolStripMenuItem

    '注意: 以下のプロシージャは Windows フォーム デザイナーで必要です。
    'Windows フォーム デザイナーを使用して変更できます。  
    'コード エディターを使って変更しないでください。
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(Form1))
        Me._B_Connect = New System.Windows.Forms.Button
        Me._B_Execute = New System.Windows.Forms.Button
        Me._B_Fold = New System.Windows.Forms.Button
        Me._B_Read = New System.Windows.Forms.Button
        Me._B_Replace = New System.Windows.Forms.Button
        Me._B_ToHan = New System.Windows.Forms.Button
        Me._B_ToZen = New System.Windows.Forms.Button
        Me._B_Update = New System.Windows.Forms.Button
        Me._B_Vacu = New System.Windows.Forms.Button
        Me._CbBx_DB = New System.Windows.Forms.ComboBox
        Me._CMSDB = New System.Windows.Forms.ContextMenuStrip(Me.components)
        Me._MI_SelDB = New System.Windows.Forms.ToolStripMenuItem
        Me._CbBx_Execute = New System.Windows.Forms.ComboBox
        Me._CMSUpd = New System.Windows.Forms.ContextMenuStrip(Me.components)
        Me._MI_Ins = New System.Windows.Forms.ToolStripMenuItem
        Me._MI_Upd = New System.Windows.Forms.ToolStripMenuItem
        Me._MI_Del = New System.Windows.Forms.ToolStripMenuItem
        Me._MI_Pst2 = New System.Windows.Forms.ToolStripMenuItem
        Me._CbBx_Read = New System.Windows.Forms.ComboBox
        Me._CMSCon = New System.Windows.Forms.ContextMenuStrip(Me.components)
        Me._MI_Sel = New System.Windows.Forms.ToolStripMenuItem
        Me._MI_Pst = New System.Windows.Forms.ToolStripMenuItem
        Me._CMSDGV = New System.Windows.Forms.ContextMenuStrip(Me.components)
        Me._MI_Cpy = New System.Windows.Forms.ToolStripMenuItem
        Me._CMSTab = New System.Windows.Forms.ContextMenuStrip(Me.components)
        Me._MI_CloseTab = New System.Windows.Forms.ToolStripMenuItem
        Me._DGV_00 = New OzDGV.OzDGV
        Me._DGV_Fld = New OzDGV.OzDGV
        Me._L2 = New System.Windows.Forms.Label
        Me._L3 = New System.Windows.Forms.Label
        Me._L4 = New System.Windows.Forms.Label
        Me._L6 = New System.Windows.Forms.Label
        Me._LB_Tbl = New System.Windows.Forms.ListBox
        Me._OFDlg = New System.Windows.Forms.OpenFileDialog
        Me._P = New System.Windows.Forms.Panel
        Me._B_BtmRow = New System.Windows.Forms.Button
        Me._B_TopRow = New System.Windows.Forms.Button
        Me._TB_Mod = New System.Windows.Forms.TextBox
        Me._TB_Org = New System.Windows.Forms.TextBox
        Me._Prg = New System.Windows.Forms.ToolStripProgressBar
        Me._SC1 = New System.Windows.Forms.SplitContainer
        Me._SC2 = New System.Windows.Forms.SplitContainer
        Me._TC = New System.Windows.Forms.TabControl
        Me._TP00 = New System.Windows.Forms.TabPage
        Me._Sts = New System.Windows.Forms.StatusStrip
        Me._StsMsg = New System.Windows.Forms.ToolStripStatusLabel
        Me._MI_EditDB = New System.Windows.Forms.ToolStripMenuItem
        Me._MI_EditCon = New System.Windows.Forms.ToolStripMenuItem
        Me._Sep02 = New System.Windows.Forms.ToolStripSeparator
        Me._Sep01 = New System.Windows.Forms.ToolStripSeparator
        Me._MI_ReReadDB = New System.Windows.Forms.ToolStripMenuItem
        Me._MI_ReReadCon = New System.Windows.Forms.ToolStripMenuItem
        Me._MI_EditUpd = New System.Windows.Forms.ToolStripMenuItem
        Me._Sep03 = New System.Windows.Forms.ToolStripSeparator
        Me._MI_ReReadUpd = New System.Windows.Forms.ToolStripMenuItem
        Me._CMSDB.SuspendLayout()
        Me._CMSUpd.SuspendLayout()
        Me._CMSCon.SuspendLayout()
        Me._CMSDGV.SuspendLayout()
        Me._CMSTab.SuspendLayout()
        CType(Me._DGV_00, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me._DGV_Fld, System.ComponentModel.ISupportInitialize).BeginInit()
        Me._P.SuspendLayout()
        Me._SC1.Panel1.SuspendLayout()
        Me._SC1.Panel2.SuspendLayout()
        Me._SC1.SuspendLayout()
        Me._SC2.Panel1.SuspendLayout()
        Me._SC2.Panel2.SuspendLayout()
        Me._SC2.SuspendLayout()
        Me._TC.SuspendLayout()
        Me._TP00.SuspendLayout()
        Me._Sts.SuspendLayout()
        Me.SuspendLayout()
        '
        '_B_Connect
        '
        Me._B_Connect.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me._B_Connect.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(224, Byte), Integer), CType(CType(192, Byte), Integer))
        Me._B_Connect.Location = New System.Drawing.Point(736, 2)
        Me._B_Connect.Margin = New System.Windows.Forms.Padding(0)
        Me._B_Connect.Name = "_B_Connect"
        Me._B_Connect.Size = New System.Drawing.Size(50, 20)
        Me._B_Connect.TabIndex = 2
        Me._B_Connect.TabStop = False
        Me._B_Connect.Text = "接続"
        Me._B_Connect.UseVisualStyleBackColor = False
        '
        '_B_Execute
        '
        Me._B_Execute.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me._B_Execute.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me._B_Execute.Enabled = False
        Me._B_Execute.Location = New System.Drawing.Point(736, 44)
        Me._B_Execute.Margin = New System.Windows.Forms.Padding(0)
        Me._B_Execute.Name = "_B_Execute"
        Me._B_Execute.Size = New System.Drawing.Size(50, 20)
        Me._B_Execute.TabIndex = 6
        Me._B_Execute.TabStop = False
        Me._B_Execute.Text = "実行"
        Me._B_Execute.UseVisualStyleBackColor = False
        '
        '_B_Fold
        '
        Me._B_Fold.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer))
        Me._B_Fold.Location = New System.Drawing.Point(4, 65)
        Me._B_Fold.Margin = New System.Windows.Forms.Padding(0)
        Me._B_Fold.Name = "_B_Fold"
        Me._B_Fold.Size = New System.Drawing.Size(50, 20)
        Me._B_Fold.TabIndex = 10
        Me._B_Fold.TabStop = False
        Me._B_Fold.Text = "折畳"
        Me._B_Fold.UseVisualStyleBackColor = False
        '
        '_B_Read
        '
        Me._B_Read.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me._B_Read.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer))
        Me._B_Read.Location = New System.Drawing.Point(736, 24)
        Me._B_Read.Margin = New System.Windows.Forms.Padding(0)
        Me._B_Read.Name = "_B_Read"
        Me._B_Read.Size = New System.Drawing.Size(50, 20)
        Me._B_Read.TabIndex = 4
        Me._B_Read.TabStop = False
        Me._B_Read.Text = "読込"
        Me._B_Read.UseVisualStyleBackColor = False
        '
        '_B_Replace
        '
        Me._B_Replace.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me._B_Replace.Enabled = False
        Me._B_Replace.Location = New System.Drawing.Point(214, 65)
        Me._B_Replace.Margin = New System.Windows.Forms.Padding(0)
        Me._B_Replace.Name = "_B_Replace"
        Me._B_Replace.Size = New System.Drawing.Size(50, 20)
        Me._B_Replace.TabIndex = 14
        Me._B_Replace.TabStop = False
        Me._B_Replace.Text = "置換"
        Me._B_Replace.UseVisualStyleBackColor = False
        '
        '_B_ToHan
        '
        Me._B_ToHan.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me._B_ToHan.Enabled = False
        Me._B_ToHan.Location = New System.Drawing.Point(164, 65)
        Me._B_ToHan.Margin = New System.Windows.Forms.Padding(0)
        Me._B_ToHan.Name = "_B_ToHan"
        Me._B_ToHan.Size = New System.Drawing.Size(50, 20)
        Me._B_ToHan.TabIndex = 13
        Me._B_ToHan.TabStop = False
        Me._B_ToHan.Text = "半角"
        Me._B_ToHan.UseVisualStyleBackColor = False
        '
        '_B_ToZen
        '
        Me._B_ToZen.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me._B_ToZen.Enabled = False
        Me._B_ToZen.Location = New System.Drawing.Point(114, 65)
        Me._B_ToZen.Margin = New System.Windows.Forms.Padding(0)
        Me._B_ToZen.Name = "_B_ToZen"
        Me._B_ToZen.Size = New System.Drawing.Size(50, 20)
        Me._B_ToZen.TabIndex = 12
        Me._B_ToZen.TabStop = False
        Me._B_ToZen.Text = "全角"
        Me._B_ToZen.UseVisualStyleBackColor = False
        '
        '_B_Update
        '
        Me._B_Update.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me._B_Update.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me._B_Update.Enabled = False
        Me._B_Update.Location = New System.Drawing.Point(736, 65)
        Me._B_Update.Margin = New System.Windows.Forms.Padding(0)
        Me._B_Update.Name = "_B_Update"
        Me._B_Update.Size = New System.Drawing.Size(50, 20)
        Me._B_Update.TabIndex = 20
        Me._B_Update.TabStop = False
        Me._B_Update.Text = "確定"
        Me._B_Update.UseVisualStyleBackColor = False
        '
        '_B_Vacu
        '
        Me._B_Vacu.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(224, Byte), Integer), CType(CType(192, Byte), Integer))
        Me._B_Vacu.Enabled = False
        Me._B_Vacu.Location = New System.Drawing.Point(54, 65)
        Me._B_Vacu.Margin = New System.Windows.Forms.Padding(0)
        Me._B_Vacu.Name = "_B_Vacu"
        Me._B_Vacu.Size = New System.Drawing.Size(50, 20)
        Me._B_Vacu.TabIndex = 11
        Me._B_Vacu.TabStop = False
        Me._B_Vacu.Text = "圧縮"
        Me._B_Vacu.UseVisualStyleBackColor = False
        '
        '_CbBx_DB
        '
        Me._CbBx_DB.AllowDrop = True
        Me._CbBx_DB.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me._CbBx_DB.BackColor = System.Drawing.Color.White
        Me._CbBx_DB.ContextMenuStrip = Me._CMSDB
        Me._CbBx_DB.FormattingEnabled = True
        Me._CbBx_DB.ImeMode = System.Windows.Forms.ImeMode.Off
        Me._CbBx_DB.IntegralHeight = False
        Me._CbBx_DB.Location = New System.Drawing.Point(54, 3)
        Me._CbBx_DB.Margin = New System.Windows.Forms.Padding(0)
        Me._CbBx_DB.MaxDropDownItems = 30
        Me._CbBx_DB.Name = "_CbBx_DB"
        Me._CbBx_DB.Size = New System.Drawing.Size(681, 20)
        Me._CbBx_DB.TabIndex = 1
        '
        '_CMSDB
        '
        Me._CMSDB.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me._MI_SelDB, Me._Sep01, Me._MI_EditDB, Me._MI_ReReadDB})
        Me._CMSDB.Name = "_CMSDB"
        Me._CMSDB.Size = New System.Drawing.Size(153, 98)
        '
        '_MI_SelDB
        '
        Me._MI_SelDB.Name = "_MI_SelDB"
        Me._MI_SelDB.Size = New System.Drawing.Size(152, 22)
        Me._MI_SelDB.Text = "DBを選択"
        '
        '_CbBx_Execute
        '
        Me._CbBx_Execute.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me._CbBx_Execute.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me._CbBx_Execute.ContextMenuStrip = Me._CMSUpd
        Me._CbBx_Execute.FormattingEnabled = True
        Me._CbBx_Execute.ImeMode = System.Windows.Forms.ImeMode.Off
        Me._CbBx_Execute.IntegralHeight = False
        Me._CbBx_Execute.Location = New System.Drawing.Point(54, 44)
        Me._CbBx_Execute.Margin = New System.Windows.Forms.Padding(0)
        Me._CbBx_Execute.MaxDropDownItems = 30
        Me._CbBx_Execute.Name = "_CbBx_Execute"
        Me._CbBx_Execute.Size = New System.Drawing.Size(681, 20)
        Me._CbBx_Execute.TabIndex = 13
        '
        '_CMSUpd
        '
        Me._CMSUpd.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me._MI_Ins, Me._MI_Upd, Me._MI_Del, Me._MI_Pst2, Me._Sep03, Me._MI_EditUpd, Me._MI_ReReadUpd})
        Me._CMSUpd.Name = "_CMSUpd"
        Me._CMSUpd.Size = New System.Drawing.Size(119, 142)
        '
        '_MI_Ins
        '
        Me._MI_Ins.Name = "_MI_Ins"
        Me._MI_Ins.Size = New System.Drawing.Size(118, 22)
        Me._MI_Ins.Text = "Insert->"
        '
        '_MI_Upd
        '
        Me._MI_Upd.Name = "_MI_Upd"
        Me._MI_Upd.Size = New System.Drawing.Size(118, 22)
        Me._MI_Upd.Text = "Update->"
        '
        '_MI_Del
        '
        Me._MI_Del.Name = "_MI_Del"
        Me._MI_Del.Size = New System.Drawing.Size(118, 22)
        Me._MI_Del.Text = "Delete->"
        '
        '_MI_Pst2
        '
        Me._MI_Pst2.Name = "_MI_Pst2"
        Me._MI_Pst2.Size = New System.Drawing.Size(118, 22)
        Me._MI_Pst2.Text = "貼付け"
        '
        '_CbBx_Read
        '
        Me._CbBx_Read.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me._CbBx_Read.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer))
        Me._CbBx_Read.ContextMenuStrip = Me._CMSCon
        Me._CbBx_Read.FormattingEnabled = True
        Me._CbBx_Read.ImeMode = System.Windows.Forms.ImeMode.Off
        Me._CbBx_Read.IntegralHeight = False
        Me._CbBx_Read.Location = New System.Drawing.Point(54, 24)
        Me._CbBx_Read.Margin = New System.Windows.Forms.Padding(0)
        Me._CbBx_Read.MaxDropDownItems = 30
        Me._CbBx_Read.Name = "_CbBx_Read"
        Me._CbBx_Read.Size = New System.Drawing.Size(681, 20)
        Me._CbBx_Read.TabIndex = 3
        '
        '_CMSCon
        '
        Me._CMSCon.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me._MI_Sel, Me._MI_Pst, Me._Sep02, Me._MI_EditCon, Me._MI_ReReadCon})
        Me._CMSCon.Name = "_CMSCon"
        Me._CMSCon.Size = New System.Drawing.Size(118, 98)
        '
        '_MI_Sel
        '
        Me._MI_Sel.Name = "_MI_Sel"
        Me._MI_Sel.Size = New System.Drawing.Size(117, 22)
        Me._MI_Sel.Text = "Select->"
        '
        '_MI_Pst
        '
        Me._MI_Pst.Name = "_MI_Pst"
        Me._MI_Pst.Size = New System.Drawing.Size(117, 22)
        Me._MI_Pst.Text = "貼付け"
        '
        '_CMSDGV
        '
        Me._CMSDGV.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me._MI_Cpy})
        Me._CMSDGV.Name = "_CMSDGV"
        Me._CMSDGV.Size = New System.Drawing.Size(154, 26)
        '
        '_MI_Cpy
        '
        Me._MI_Cpy.Name = "_MI_Cpy"
        Me._MI_Cpy.Size = New System.Drawing.Size(153, 22)
        Me._MI_Cpy.Text = "フィールド名コピー"
        '
        '_CMSTab
        '
        Me._CMSTab.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me._MI_CloseTab})
        Me._CMSTab.Name = "_CMSTab"
        Me._CMSTab.Size = New System.Drawing.Size(145, 26)
        '
        '_MI_CloseTab
        '
        Me._MI_CloseTab.Name = "_MI_CloseTab"
        Me._MI_CloseTab.Size = New System.Drawing.Size(144, 22)
        Me._MI_CloseTab.Text = "このタブを閉じる"
        '
        '_DGV_00
        '
        Me._DGV_00.AllowUserToOrderColumns = True
        Me._DGV_00.AutoSizeColumnsMode = System.Windows.Forms.DataGridViewAutoSizeColumnsMode.AllCellsExceptHeader
        Me._DGV_00.AutoSizeRowsMode = System.Windows.Forms.DataGridViewAutoSizeRowsMode.AllCellsExceptHeaders
        Me._DGV_00.BackgroundColor = System.Drawing.Color.Black
        Me._DGV_00.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me._DGV_00.Dock = System.Windows.Forms.DockStyle.Fill
        Me._DGV_00.Location = New System.Drawing.Point(0, 0)
        Me._DGV_00.Margin = New System.Windows.Forms.Padding(0)
        Me._DGV_00.Name = "_DGV_00"
        Me._DGV_00.RowTemplate.Height = 21
        Me._DGV_00.ShowCellErrors = False
        Me._DGV_00.ShowRowErrors = False
        Me._DGV_00.Size = New System.Drawing.Size(376, 431)
        Me._DGV_00.TabIndex = 50
        Me._DGV_00.TabStop = False
        '
        '_DGV_Fld
        '
        Me._DGV_Fld.AllowUserToAddRows = False
        Me._DGV_Fld.AllowUserToDeleteRows = False
        Me._DGV_Fld.AutoSizeColumnsMode = System.Windows.Forms.DataGridViewAutoSizeColumnsMode.AllCellsExceptHeader
        Me._DGV_Fld.BackgroundColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer))
        Me._DGV_Fld.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me._DGV_Fld.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me._DGV_Fld.ContextMenuStrip = Me._CMSDGV
        Me._DGV_Fld.Dock = System.Windows.Forms.DockStyle.Fill
        Me._DGV_Fld.Location = New System.Drawing.Point(0, 0)
        Me._DGV_Fld.Margin = New System.Windows.Forms.Padding(0)
        Me._DGV_Fld.MultiSelect = False
        Me._DGV_Fld.Name = "_DGV_Fld"
        Me._DGV_Fld.ReadOnly = True
        Me._DGV_Fld.RowTemplate.Height = 21
        Me._DGV_Fld.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.FullRowSelect
        Me._DGV_Fld.Size = New System.Drawing.Size(276, 457)
        Me._DGV_Fld.TabIndex = 41
        Me._DGV_Fld.TabStop = False
        '
        '_L2
        '
        Me._L2.AutoSize = True
        Me._L2.Location = New System.Drawing.Point(2, 28)
        Me._L2.Margin = New System.Windows.Forms.Padding(0)
        Me._L2.Name = "_L2"
        Me._L2.Size = New System.Drawing.Size(50, 12)
        Me._L2.TabIndex = 7
        Me._L2.Text = "読込SQL"
        '
        '_L3
        '
        Me._L3.AutoSize = True
        Me._L3.Location = New System.Drawing.Point(2, 48)
        Me._L3.Margin = New System.Windows.Forms.Padding(0)
        Me._L3.Name = "_L3"
        Me._L3.Size = New System.Drawing.Size(50, 12)
        Me._L3.TabIndex = 9
        Me._L3.Text = "更新SQL"
        '
        '_L4
        '
        Me._L4.AutoSize = True
        Me._L4.Location = New System.Drawing.Point(30, 6)
        Me._L4.Margin = New System.Windows.Forms.Padding(0)
        Me._L4.Name = "_L4"
        Me._L4.Size = New System.Drawing.Size(21, 12)
        Me._L4.TabIndex = 13
        Me._L4.Text = "DB"
        '
        '_L6
        '
        Me._L6.AutoSize = True
        Me._L6.Location = New System.Drawing.Point(414, 67)
        Me._L6.Margin = New System.Windows.Forms.Padding(0)
        Me._L6.Name = "_L6"
        Me._L6.Size = New System.Drawing.Size(17, 12)
        Me._L6.TabIndex = 17
        Me._L6.Text = "->"
        '
        '_LB_Tbl
        '
        Me._LB_Tbl.Dock = System.Windows.Forms.DockStyle.Fill
        Me._LB_Tbl.FormattingEnabled = True
        Me._LB_Tbl.HorizontalScrollbar = True
        Me._LB_Tbl.IntegralHeight = False
        Me._LB_Tbl.ItemHeight = 12
        Me._LB_Tbl.Location = New System.Drawing.Point(0, 0)
        Me._LB_Tbl.Margin = New System.Windows.Forms.Padding(0)
        Me._LB_Tbl.Name = "_LB_Tbl"
        Me._LB_Tbl.Size = New System.Drawing.Size(120, 461)
        Me._LB_Tbl.TabIndex = 40
        Me._LB_Tbl.TabStop = False
        '
        '_OFDlg
        '
        Me._OFDlg.FileName = "*.sqlite"
        '
        '_P
        '
        Me._P.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me._P.Controls.Add(Me._B_BtmRow)
        Me._P.Controls.Add(Me._B_TopRow)
        Me._P.Controls.Add(Me._B_Vacu)
        Me._P.Controls.Add(Me._B_Update)
        Me._P.Controls.Add(Me._CbBx_DB)
        Me._P.Controls.Add(Me._TB_Mod)
        Me._P.Controls.Add(Me._TB_Org)
        Me._P.Controls.Add(Me._B_Replace)
        Me._P.Controls.Add(Me._B_ToHan)
        Me._P.Controls.Add(Me._B_ToZen)
        Me._P.Controls.Add(Me._B_Fold)
        Me._P.Controls.Add(Me._B_Connect)
        Me._P.Controls.Add(Me._B_Execute)
        Me._P.Controls.Add(Me._CbBx_Execute)
        Me._P.Controls.Add(Me._CbBx_Read)
        Me._P.Controls.Add(Me._B_Read)
        Me._P.Controls.Add(Me._L6)
        Me._P.Controls.Add(Me._L3)
        Me._P.Controls.Add(Me._L2)
        Me._P.Controls.Add(Me._L4)
        Me._P.Dock = System.Windows.Forms.DockStyle.Top
        Me._P.Location = New System.Drawing.Point(0, 0)
        Me._P.Margin = New System.Windows.Forms.Padding(0)
        Me._P.Name = "_P"
        Me._P.Size = New System.Drawing.Size(790, 88)
        Me._P.TabIndex = 4
        '
        '_B_BtmRow
        '
        Me._B_BtmRow.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me._B_BtmRow.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer))
        Me._B_BtmRow.Enabled = False
        Me._B_BtmRow.Location = New System.Drawing.Point(683, 65)
        Me._B_BtmRow.Margin = New System.Windows.Forms.Padding(0)
        Me._B_BtmRow.Name = "_B_BtmRow"
        Me._B_BtmRow.Size = New System.Drawing.Size(50, 20)
        Me._B_BtmRow.TabIndex = 18
        Me._B_BtmRow.TabStop = False
        Me._B_BtmRow.Text = "最終行"
        Me._B_BtmRow.UseVisualStyleBackColor = False
        '
        '_B_TopRow
        '
        Me._B_TopRow.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me._B_TopRow.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer))
        Me._B_TopRow.Enabled = False
        Me._B_TopRow.Location = New System.Drawing.Point(633, 65)
        Me._B_TopRow.Margin = New System.Windows.Forms.Padding(0)
        Me._B_TopRow.Name = "_B_TopRow"
        Me._B_TopRow.Size = New System.Drawing.Size(50, 20)
        Me._B_TopRow.TabIndex = 17
        Me._B_TopRow.TabStop = False
        Me._B_TopRow.Text = "先頭行"
        Me._B_TopRow.UseVisualStyleBackColor = False
        '
        '_TB_Mod
        '
        Me._TB_Mod.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me._TB_Mod.Enabled = False
        Me._TB_Mod.ImeMode = System.Windows.Forms.ImeMode.[On]
        Me._TB_Mod.Location = New System.Drawing.Point(431, 64)
        Me._TB_Mod.Margin = New System.Windows.Forms.Padding(0)
        Me._TB_Mod.Name = "_TB_Mod"
        Me._TB_Mod.Size = New System.Drawing.Size(150, 19)
        Me._TB_Mod.TabIndex = 16
        '
        '_TB_Org
        '
        Me._TB_Org.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me._TB_Org.Enabled = False
        Me._TB_Org.ImeMode = System.Windows.Forms.ImeMode.[On]
        Me._TB_Org.Location = New System.Drawing.Point(264, 64)
        Me._TB_Org.Margin = New System.Windows.Forms.Padding(0)
        Me._TB_Org.Name = "_TB_Org"
        Me._TB_Org.Size = New System.Drawing.Size(150, 19)
        Me._TB_Org.TabIndex = 15
        '
        '_Prg
        '
        Me._Prg.Name = "_Prg"
        Me._Prg.Size = New System.Drawing.Size(100, 16)
        Me._Prg.Step = 1
        Me._Prg.Style = System.Windows.Forms.ProgressBarStyle.Continuous
        '
        '_SC1
        '
        Me._SC1.BackColor = System.Drawing.SystemColors.Control
        Me._SC1.Dock = System.Windows.Forms.DockStyle.Fill
        Me._SC1.FixedPanel = System.Windows.Forms.FixedPanel.Panel1
        Me._SC1.IsSplitterFixed = True
        Me._SC1.Location = New System.Drawing.Point(0, 88)
        Me._SC1.Margin = New System.Windows.Forms.Padding(0)
        Me._SC1.Name = "_SC1"
        '
        '_SC1.Panel1
        '
        Me._SC1.Panel1.BackColor = System.Drawing.SystemColors.Control
        Me._SC1.Panel1.Controls.Add(Me._LB_Tbl)
        '
        '_SC1.Panel2
        '
        Me._SC1.Panel2.BackColor = System.Drawing.SystemColors.Control
        Me._SC1.Panel2.Controls.Add(Me._SC2)
        Me._SC1.Size = New System.Drawing.Size(790, 461)
        Me._SC1.SplitterDistance = 120
        Me._SC1.SplitterWidth = 1
        Me._SC1.TabIndex = 20
        '
        '_SC2
        '
        Me._SC2.BackColor = System.Drawing.Color.Black
        Me._SC2.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me._SC2.Dock = System.Windows.Forms.DockStyle.Fill
        Me._SC2.FixedPanel = System.Windows.Forms.FixedPanel.Panel1
        Me._SC2.IsSplitterFixed = True
        Me._SC2.Location = New System.Drawing.Point(0, 0)
        Me._SC2.Margin = New System.Windows.Forms.Padding(0)
        Me._SC2.Name = "_SC2"
        '
        '_SC2.Panel1
        '
        Me._SC2.Panel1.BackColor = System.Drawing.SystemColors.Control
        Me._SC2.Panel1.Controls.Add(Me._DGV_Fld)
        '
        '_SC2.Panel2
        '
        Me._SC2.Panel2.BackColor = System.Drawing.SystemColors.Control
        Me._SC2.Panel2.Controls.Add(Me._TC)
        Me._SC2.Size = New System.Drawing.Size(669, 461)
        Me._SC2.SplitterDistance = 280
        Me._SC2.SplitterWidth = 1
        Me._SC2.TabIndex = 30
        '
        '_TC
        '
        Me._TC.ContextMenuStrip = Me._CMSTab
        Me._TC.Controls.Add(Me._TP00)
        Me._TC.Dock = System.Windows.Forms.DockStyle.Fill
        Me._TC.DrawMode = System.Windows.Forms.TabDrawMode.OwnerDrawFixed
        Me._TC.Location = New System.Drawing.Point(0, 0)
        Me._TC.Margin = New System.Windows.Forms.Padding(0)
        Me._TC.Name = "_TC"
        Me._TC.SelectedIndex = 0
        Me._TC.Size = New System.Drawing.Size(384, 457)
        Me._TC.TabIndex = 42
        Me._TC.TabStop = False
        '
        '_TP00
        '
        Me._TP00.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me._TP00.Controls.Add(Me._DGV_00)
        Me._TP00.Location = New System.Drawing.Point(4, 22)
        Me._TP00.Margin = New System.Windows.Forms.Padding(0)
        Me._TP00.Name = "_TP00"
        Me._TP00.Size = New System.Drawing.Size(376, 431)
        Me._TP00.TabIndex = 0
        Me._TP00.Text = "_"
        Me._TP00.UseVisualStyleBackColor = True
        '
        '_Sts
        '
        Me._Sts.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me._StsMsg, Me._Prg})
        Me._Sts.Location = New System.Drawing.Point(0, 549)
        Me._Sts.Name = "_Sts"
        Me._Sts.Size = New System.Drawing.Size(790, 22)
        Me._Sts.TabIndex = 0
        '
        '_StsMsg
        '
        Me._StsMsg.BackColor = System.Drawing.Color.FromArgb(CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer))
        Me._StsMsg.Font = New System.Drawing.Font("MS UI Gothic", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me._StsMsg.ForeColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(64, Byte), Integer), CType(CType(0, Byte), Integer))
        Me._StsMsg.Margin = New System.Windows.Forms.Padding(2, 2, 0, 1)
        Me._StsMsg.Name = "_StsMsg"
        Me._StsMsg.Size = New System.Drawing.Size(671, 19)
        Me._StsMsg.Spring = True
        Me._StsMsg.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        '_MI_EditDB
        '
        Me._MI_EditDB.Name = "_MI_EditDB"
        Me._MI_EditDB.Size = New System.Drawing.Size(152, 22)
        Me._MI_EditDB.Text = "編集"
        '
        '_MI_EditCon
        '
        Me._MI_EditCon.Name = "_MI_EditCon"
        Me._MI_EditCon.Size = New System.Drawing.Size(117, 22)
        Me._MI_EditCon.Text = "編集"
        '
        '_Sep02
        '
        Me._Sep02.Name = "_Sep02"
        Me._Sep02.Size = New System.Drawing.Size(114, 6)
        '
        '_Sep01
        '
        Me._Sep01.Name = "_Sep01"
        Me._Sep01.Size = New System.Drawing.Size(149, 6)
        '
        '_MI_ReReadDB
        '
        Me._MI_ReReadDB.Name = "_MI_ReReadDB"
        Me._MI_ReReadDB.Size = New System.Drawing.Size(152, 22)
        Me._MI_ReReadDB.Text = "再読込み"
        '
        '_MI_ReReadCon
        '
        Me._MI_ReReadCon.Name = "_MI_ReReadCon"
        Me._MI_ReReadCon.Size = New System.Drawing.Size(117, 22)
        Me._MI_ReReadCon.Text = "再読込み"
        '
        '_MI_EditUpd
        '
        Me._MI_EditUpd.Name = "_MI_EditUpd"
        Me._MI_EditUpd.Size = New System.Drawing.Size(118, 22)
        Me._MI_EditUpd.Text = "編集"
        '
        '_Sep03
        '
        Me._Sep03.Name = "_Sep03"
        Me._Sep03.Size = New System.Drawing.Size(115, 6)
        '
        '_MI_ReReadUpd
        '
        Me._MI_ReReadUpd.Name = "_MI_ReReadUpd"
        Me._MI_ReReadUpd.Size = New System.Drawing.Size(118, 22)
        Me._MI_ReReadUpd.Text = "再読込み"
        '
        'Form1
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 12.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.AutoSize = True
        Me.ClientSize = New System.Drawing.Size(790, 571)
        Me.Controls.Add(Me._SC1)
        Me.Controls.Add(Me._P)
        Me.Controls.Add(Me._Sts)
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.KeyPreview = True
        Me.MinimumSize = New System.Drawing.Size(800, 400)
        Me.Name = "Form1"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "ValroNexDataManager"
        Me._CMSDB.ResumeLayout(False)
        Me._CMSUpd.ResumeLayout(False)
        Me._CMSCon.ResumeLayout(False)
        Me._CMSDGV.ResumeLayout(False)
        Me._CMSTab.ResumeLayout(False)
        CType(Me._DGV_00, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me._DGV_Fld, System.ComponentModel.ISupportInitialize).EndInit()
        Me._P.ResumeLayout(False)
        Me._P.PerformLayout()
        Me._SC1.Panel1.ResumeLayout(False)
        Me._SC1.Panel2.ResumeLayout(False)
        Me._SC1.ResumeLayout(False)
        Me._SC2.Panel1.ResumeLayout(False)
        Me._SC2.Panel2.ResumeLayout(False)
        Me._SC2.ResumeLayout(False)
        Me._TC.ResumeLayout(False)
        Me._TP00.ResumeLayout(False)
        Me._Sts.ResumeLayout(False)
        Me._Sts.PerformLayout()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
End Class
