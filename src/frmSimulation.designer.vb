<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmSimulation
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
        Me.components = New System.ComponentModel.Container()
        Dim DataGridViewCellStyle3 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle4 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle5 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle6 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle7 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle10 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle9 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmSimulation))
        Me.SplitContainer1 = New System.Windows.Forms.SplitContainer()
        Me.TreeView1 = New System.Windows.Forms.TreeView()
        Me.DataGridView1 = New System.Windows.Forms.DataGridView()
        Me.Column1 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Column4 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Column5 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Column8 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Column2 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Column7 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.ContextMenuStrip2 = New System.Windows.Forms.ContextMenuStrip(Me.components)
        Me.csTbAdd1 = New System.Windows.Forms.ToolStripMenuItem()
        Me.csTbAdd2 = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripSeparator7 = New System.Windows.Forms.ToolStripSeparator()
        Me.csTbHenko = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripSeparator5 = New System.Windows.Forms.ToolStripSeparator()
        Me.csTbDelete = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripSeparator6 = New System.Windows.Forms.ToolStripSeparator()
        Me.csTbCancel = New System.Windows.Forms.ToolStripMenuItem()
        Me.ImageList1 = New System.Windows.Forms.ImageList(Me.components)
        Me.ToolTip1 = New System.Windows.Forms.ToolTip(Me.components)
        Me.Label1 = New System.Windows.Forms.Label()
        Me.ContextMenuStrip1 = New System.Windows.Forms.ContextMenuStrip(Me.components)
        Me.ToolStripSeparator2 = New System.Windows.Forms.ToolStripSeparator()
        Me.csRowCopy = New System.Windows.Forms.ToolStripMenuItem()
        Me.csRowCut = New System.Windows.Forms.ToolStripMenuItem()
        Me.csRowPaste = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripSeparator9 = New System.Windows.Forms.ToolStripSeparator()
        Me.csRowInsert = New System.Windows.Forms.ToolStripMenuItem()
        Me.csRowDelete = New System.Windows.Forms.ToolStripMenuItem()
        Me.csRowAdd = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripSeparator1 = New System.Windows.Forms.ToolStripSeparator()
        Me.csKakutei = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripSeparator8 = New System.Windows.Forms.ToolStripSeparator()
        Me.csUndo = New System.Windows.Forms.ToolStripMenuItem()
        Me.csRedo = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripSeparator4 = New System.Windows.Forms.ToolStripSeparator()
        Me.csCancel1 = New System.Windows.Forms.ToolStripMenuItem()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.ExcelBtn = New System.Windows.Forms.Button()
        Me.CsvBtn = New System.Windows.Forms.Button()
        Me.SplitContainer1.Panel1.SuspendLayout()
        Me.SplitContainer1.Panel2.SuspendLayout()
        Me.SplitContainer1.SuspendLayout()
        CType(Me.DataGridView1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.ContextMenuStrip2.SuspendLayout()
        Me.ContextMenuStrip1.SuspendLayout()
        Me.SuspendLayout()
        '
        'SplitContainer1
        '
        Me.SplitContainer1.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.SplitContainer1.Location = New System.Drawing.Point(12, 12)
        Me.SplitContainer1.Name = "SplitContainer1"
        '
        'SplitContainer1.Panel1
        '
        Me.SplitContainer1.Panel1.Controls.Add(Me.TreeView1)
        '
        'SplitContainer1.Panel2
        '
        Me.SplitContainer1.Panel2.Controls.Add(Me.DataGridView1)
        Me.SplitContainer1.Size = New System.Drawing.Size(930, 364)
        Me.SplitContainer1.SplitterDistance = 180
        Me.SplitContainer1.TabIndex = 0
        '
        'TreeView1
        '
        Me.TreeView1.AllowDrop = True
        Me.TreeView1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.TreeView1.Font = New System.Drawing.Font("メイリオ", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.TreeView1.Indent = 15
        Me.TreeView1.Location = New System.Drawing.Point(0, 0)
        Me.TreeView1.Name = "TreeView1"
        Me.TreeView1.Size = New System.Drawing.Size(180, 364)
        Me.TreeView1.TabIndex = 0
        '
        'DataGridView1
        '
        DataGridViewCellStyle3.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        DataGridViewCellStyle3.BackColor = System.Drawing.SystemColors.Control
        DataGridViewCellStyle3.Font = New System.Drawing.Font("メイリオ", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        DataGridViewCellStyle3.ForeColor = System.Drawing.SystemColors.WindowText
        DataGridViewCellStyle3.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle3.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle3.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me.DataGridView1.ColumnHeadersDefaultCellStyle = DataGridViewCellStyle3
        Me.DataGridView1.ColumnHeadersHeight = 28
        Me.DataGridView1.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.DisableResizing
        Me.DataGridView1.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.Column1, Me.Column4, Me.Column5, Me.Column8, Me.Column2, Me.Column7})
        Me.DataGridView1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.DataGridView1.EditMode = System.Windows.Forms.DataGridViewEditMode.EditOnEnter
        Me.DataGridView1.Location = New System.Drawing.Point(0, 0)
        Me.DataGridView1.Name = "DataGridView1"
        Me.DataGridView1.RowHeadersVisible = False
        Me.DataGridView1.RowTemplate.Height = 21
        Me.DataGridView1.Size = New System.Drawing.Size(746, 364)
        Me.DataGridView1.TabIndex = 59
        Me.DataGridView1.Visible = False
        '
        'Column1
        '
        DataGridViewCellStyle4.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        DataGridViewCellStyle4.Font = New System.Drawing.Font("MS UI Gothic", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Column1.DefaultCellStyle = DataGridViewCellStyle4
        Me.Column1.HeaderText = "摘要"
        Me.Column1.Name = "Column1"
        Me.Column1.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        Me.Column1.Width = 260
        '
        'Column4
        '
        DataGridViewCellStyle5.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        DataGridViewCellStyle5.Format = "N0"
        DataGridViewCellStyle5.NullValue = Nothing
        Me.Column4.DefaultCellStyle = DataGridViewCellStyle5
        Me.Column4.HeaderText = "収入"
        Me.Column4.MaxInputLength = 8
        Me.Column4.Name = "Column4"
        Me.Column4.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        '
        'Column5
        '
        DataGridViewCellStyle6.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        DataGridViewCellStyle6.Format = "N0"
        DataGridViewCellStyle6.NullValue = Nothing
        Me.Column5.DefaultCellStyle = DataGridViewCellStyle6
        Me.Column5.HeaderText = "支出"
        Me.Column5.Name = "Column5"
        Me.Column5.Resizable = System.Windows.Forms.DataGridViewTriState.[True]
        Me.Column5.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        '
        'Column8
        '
        DataGridViewCellStyle7.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        DataGridViewCellStyle7.Format = "N0"
        DataGridViewCellStyle7.NullValue = Nothing
        Me.Column8.DefaultCellStyle = DataGridViewCellStyle7
        Me.Column8.HeaderText = "残高"
        Me.Column8.Name = "Column8"
        Me.Column8.ReadOnly = True
        Me.Column8.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        '
        'Column2
        '
        DataGridViewCellStyle10.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        Me.Column2.DefaultCellStyle = DataGridViewCellStyle10
        Me.Column2.HeaderText = "確定"
        Me.Column2.Name = "Column2"
        Me.Column2.ReadOnly = True
        Me.Column2.Resizable = System.Windows.Forms.DataGridViewTriState.[True]
        Me.Column2.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        Me.Column2.Width = 50
        '
        'Column7
        '
        Me.Column7.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.Fill
        DataGridViewCellStyle9.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        Me.Column7.DefaultCellStyle = DataGridViewCellStyle9
        Me.Column7.HeaderText = "内訳"
        Me.Column7.Name = "Column7"
        Me.Column7.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        '
        'ContextMenuStrip2
        '
        Me.ContextMenuStrip2.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.csTbAdd1, Me.csTbAdd2, Me.ToolStripSeparator7, Me.csTbHenko, Me.ToolStripSeparator5, Me.csTbDelete, Me.ToolStripSeparator6, Me.csTbCancel})
        Me.ContextMenuStrip2.Name = "ContextMenuStrip2"
        Me.ContextMenuStrip2.Size = New System.Drawing.Size(305, 132)
        '
        'csTbAdd1
        '
        Me.csTbAdd1.Image = CType(resources.GetObject("csTbAdd1.Image"), System.Drawing.Image)
        Me.csTbAdd1.Name = "csTbAdd1"
        Me.csTbAdd1.Size = New System.Drawing.Size(304, 22)
        Me.csTbAdd1.Text = "予測シートの追加（新規）"
        '
        'csTbAdd2
        '
        Me.csTbAdd2.Image = CType(resources.GetObject("csTbAdd2.Image"), System.Drawing.Image)
        Me.csTbAdd2.Name = "csTbAdd2"
        Me.csTbAdd2.Size = New System.Drawing.Size(304, 22)
        Me.csTbAdd2.Text = "予測シートの追加（現在の物件をコピー）"
        '
        'ToolStripSeparator7
        '
        Me.ToolStripSeparator7.Name = "ToolStripSeparator7"
        Me.ToolStripSeparator7.Size = New System.Drawing.Size(301, 6)
        '
        'csTbHenko
        '
        Me.csTbHenko.Image = CType(resources.GetObject("csTbHenko.Image"), System.Drawing.Image)
        Me.csTbHenko.Name = "csTbHenko"
        Me.csTbHenko.Size = New System.Drawing.Size(304, 22)
        Me.csTbHenko.Text = "予測シートの名称変更"
        '
        'ToolStripSeparator5
        '
        Me.ToolStripSeparator5.Name = "ToolStripSeparator5"
        Me.ToolStripSeparator5.Size = New System.Drawing.Size(301, 6)
        '
        'csTbDelete
        '
        Me.csTbDelete.Image = CType(resources.GetObject("csTbDelete.Image"), System.Drawing.Image)
        Me.csTbDelete.Name = "csTbDelete"
        Me.csTbDelete.Size = New System.Drawing.Size(304, 22)
        Me.csTbDelete.Text = "予測シートの削除"
        '
        'ToolStripSeparator6
        '
        Me.ToolStripSeparator6.Name = "ToolStripSeparator6"
        Me.ToolStripSeparator6.Size = New System.Drawing.Size(301, 6)
        '
        'csTbCancel
        '
        Me.csTbCancel.Name = "csTbCancel"
        Me.csTbCancel.Size = New System.Drawing.Size(304, 22)
        Me.csTbCancel.Text = "キャンセル"
        '
        'ImageList1
        '
        Me.ImageList1.ImageStream = CType(resources.GetObject("ImageList1.ImageStream"), System.Windows.Forms.ImageListStreamer)
        Me.ImageList1.TransparentColor = System.Drawing.Color.Transparent
        Me.ImageList1.Images.SetKeyName(0, "")
        Me.ImageList1.Images.SetKeyName(1, "")
        Me.ImageList1.Images.SetKeyName(2, "folderclose_16.ico")
        Me.ImageList1.Images.SetKeyName(3, "folderopen_16.ico")
        '
        'Label1
        '
        Me.Label1.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.Label1.Font = New System.Drawing.Font("メイリオ", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Label1.Location = New System.Drawing.Point(233, 455)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(709, 18)
        Me.Label1.TabIndex = 1
        Me.Label1.Text = "Label1"
        Me.Label1.TextAlign = System.Drawing.ContentAlignment.BottomLeft
        '
        'ContextMenuStrip1
        '
        Me.ContextMenuStrip1.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.ToolStripSeparator2, Me.csRowCopy, Me.csRowCut, Me.csRowPaste, Me.ToolStripSeparator9, Me.csRowInsert, Me.csRowDelete, Me.csRowAdd, Me.ToolStripSeparator1, Me.csKakutei, Me.ToolStripSeparator8, Me.csUndo, Me.csRedo, Me.ToolStripSeparator4, Me.csCancel1})
        Me.ContextMenuStrip1.Name = "ContextMenuStrip1"
        Me.ContextMenuStrip1.Size = New System.Drawing.Size(175, 254)
        '
        'ToolStripSeparator2
        '
        Me.ToolStripSeparator2.Name = "ToolStripSeparator2"
        Me.ToolStripSeparator2.Size = New System.Drawing.Size(171, 6)
        '
        'csRowCopy
        '
        Me.csRowCopy.Image = CType(resources.GetObject("csRowCopy.Image"), System.Drawing.Image)
        Me.csRowCopy.Name = "csRowCopy"
        Me.csRowCopy.Size = New System.Drawing.Size(174, 22)
        Me.csRowCopy.Text = "行のコピー"
        '
        'csRowCut
        '
        Me.csRowCut.Image = CType(resources.GetObject("csRowCut.Image"), System.Drawing.Image)
        Me.csRowCut.Name = "csRowCut"
        Me.csRowCut.Size = New System.Drawing.Size(174, 22)
        Me.csRowCut.Text = "行の切り取り"
        '
        'csRowPaste
        '
        Me.csRowPaste.Image = CType(resources.GetObject("csRowPaste.Image"), System.Drawing.Image)
        Me.csRowPaste.Name = "csRowPaste"
        Me.csRowPaste.Size = New System.Drawing.Size(174, 22)
        Me.csRowPaste.Text = "行へ貼り付け"
        '
        'ToolStripSeparator9
        '
        Me.ToolStripSeparator9.Name = "ToolStripSeparator9"
        Me.ToolStripSeparator9.Size = New System.Drawing.Size(171, 6)
        '
        'csRowInsert
        '
        Me.csRowInsert.Image = CType(resources.GetObject("csRowInsert.Image"), System.Drawing.Image)
        Me.csRowInsert.Name = "csRowInsert"
        Me.csRowInsert.Size = New System.Drawing.Size(174, 22)
        Me.csRowInsert.Text = "行の挿入"
        '
        'csRowDelete
        '
        Me.csRowDelete.Image = CType(resources.GetObject("csRowDelete.Image"), System.Drawing.Image)
        Me.csRowDelete.Name = "csRowDelete"
        Me.csRowDelete.Size = New System.Drawing.Size(174, 22)
        Me.csRowDelete.Text = "行の削除"
        '
        'csRowAdd
        '
        Me.csRowAdd.Image = CType(resources.GetObject("csRowAdd.Image"), System.Drawing.Image)
        Me.csRowAdd.Name = "csRowAdd"
        Me.csRowAdd.Size = New System.Drawing.Size(174, 22)
        Me.csRowAdd.Text = "行の追加（10行）"
        '
        'ToolStripSeparator1
        '
        Me.ToolStripSeparator1.Name = "ToolStripSeparator1"
        Me.ToolStripSeparator1.Size = New System.Drawing.Size(171, 6)
        '
        'csKakutei
        '
        Me.csKakutei.Image = CType(resources.GetObject("csKakutei.Image"), System.Drawing.Image)
        Me.csKakutei.Name = "csKakutei"
        Me.csKakutei.Size = New System.Drawing.Size(174, 22)
        Me.csKakutei.Text = "収支の確定と解除"
        '
        'ToolStripSeparator8
        '
        Me.ToolStripSeparator8.Name = "ToolStripSeparator8"
        Me.ToolStripSeparator8.Size = New System.Drawing.Size(171, 6)
        '
        'csUndo
        '
        Me.csUndo.Image = CType(resources.GetObject("csUndo.Image"), System.Drawing.Image)
        Me.csUndo.Name = "csUndo"
        Me.csUndo.Size = New System.Drawing.Size(174, 22)
        Me.csUndo.Text = "Undo(元に戻る)"
        '
        'csRedo
        '
        Me.csRedo.Image = CType(resources.GetObject("csRedo.Image"), System.Drawing.Image)
        Me.csRedo.Name = "csRedo"
        Me.csRedo.Size = New System.Drawing.Size(174, 22)
        Me.csRedo.Text = "Redo(やり直す)"
        '
        'ToolStripSeparator4
        '
        Me.ToolStripSeparator4.Name = "ToolStripSeparator4"
        Me.ToolStripSeparator4.Size = New System.Drawing.Size(171, 6)
        '
        'csCancel1
        '
        Me.csCancel1.Name = "csCancel1"
        Me.csCancel1.Size = New System.Drawing.Size(174, 22)
        Me.csCancel1.Text = "キャンセル"
        '
        'Label2
        '
        Me.Label2.Anchor = CType(((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Label2.Font = New System.Drawing.Font("メイリオ", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Label2.Location = New System.Drawing.Point(12, 384)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(740, 68)
        Me.Label2.TabIndex = 2
        Me.Label2.Text = resources.GetString("Label2.Text")
        '
        'ExcelBtn
        '
        Me.ExcelBtn.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.ExcelBtn.BackColor = System.Drawing.SystemColors.Control
        Me.ExcelBtn.Cursor = System.Windows.Forms.Cursors.Hand
        Me.ExcelBtn.Font = New System.Drawing.Font("メイリオ", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.ExcelBtn.ForeColor = System.Drawing.SystemColors.ControlText
        Me.ExcelBtn.Image = CType(resources.GetObject("ExcelBtn.Image"), System.Drawing.Image)
        Me.ExcelBtn.Location = New System.Drawing.Point(761, 405)
        Me.ExcelBtn.Name = "ExcelBtn"
        Me.ExcelBtn.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.ExcelBtn.Size = New System.Drawing.Size(90, 36)
        Me.ExcelBtn.TabIndex = 102
        Me.ExcelBtn.Text = "Excel出力"
        Me.ExcelBtn.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.ExcelBtn.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageBeforeText
        Me.ExcelBtn.UseVisualStyleBackColor = True
        '
        'CsvBtn
        '
        Me.CsvBtn.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.CsvBtn.BackColor = System.Drawing.SystemColors.Control
        Me.CsvBtn.Cursor = System.Windows.Forms.Cursors.Hand
        Me.CsvBtn.Font = New System.Drawing.Font("メイリオ", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.CsvBtn.ForeColor = System.Drawing.SystemColors.ControlText
        Me.CsvBtn.Image = CType(resources.GetObject("CsvBtn.Image"), System.Drawing.Image)
        Me.CsvBtn.Location = New System.Drawing.Point(851, 404)
        Me.CsvBtn.Name = "CsvBtn"
        Me.CsvBtn.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.CsvBtn.Size = New System.Drawing.Size(90, 36)
        Me.CsvBtn.TabIndex = 101
        Me.CsvBtn.Text = "Csv出力"
        Me.CsvBtn.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.CsvBtn.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageBeforeText
        Me.CsvBtn.UseVisualStyleBackColor = True
        '
        'frmSimulation
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(96.0!, 96.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Dpi
        Me.BackColor = System.Drawing.SystemColors.Control
        Me.ClientSize = New System.Drawing.Size(954, 475)
        Me.Controls.Add(Me.ExcelBtn)
        Me.Controls.Add(Me.CsvBtn)
        Me.Controls.Add(Me.Label2)
        Me.Controls.Add(Me.Label1)
        Me.Controls.Add(Me.SplitContainer1)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.None
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "frmSimulation"
        Me.ShowInTaskbar = False
        Me.SplitContainer1.Panel1.ResumeLayout(False)
        Me.SplitContainer1.Panel2.ResumeLayout(False)
        Me.SplitContainer1.ResumeLayout(False)
        CType(Me.DataGridView1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ContextMenuStrip2.ResumeLayout(False)
        Me.ContextMenuStrip1.ResumeLayout(False)
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents SplitContainer1 As System.Windows.Forms.SplitContainer
    Friend WithEvents TreeView1 As System.Windows.Forms.TreeView
    Friend WithEvents DataGridView1 As System.Windows.Forms.DataGridView
    Friend WithEvents ContextMenuStrip2 As System.Windows.Forms.ContextMenuStrip
    Friend WithEvents csTbAdd1 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents csTbHenko As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripSeparator5 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents csTbDelete As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripSeparator6 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents ToolStripSeparator7 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents csTbCancel As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ImageList1 As System.Windows.Forms.ImageList
    Friend WithEvents csTbAdd2 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolTip1 As System.Windows.Forms.ToolTip
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents ContextMenuStrip1 As System.Windows.Forms.ContextMenuStrip
    Friend WithEvents csRowCopy As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents csRowCut As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents csRowPaste As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents csRowInsert As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents csRowDelete As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripSeparator8 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents csUndo As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents csRedo As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripSeparator4 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents csCancel1 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripSeparator9 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents ToolStripSeparator1 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents csKakutei As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents csRowAdd As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Public WithEvents ExcelBtn As System.Windows.Forms.Button
    Public WithEvents CsvBtn As System.Windows.Forms.Button
    Friend WithEvents ToolStripSeparator2 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents Column1 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Column4 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Column5 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Column8 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Column2 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Column7 As System.Windows.Forms.DataGridViewTextBoxColumn
End Class
