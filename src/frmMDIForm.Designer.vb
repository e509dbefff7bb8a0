<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmMDIForm
    Inherits System.Windows.Forms.Form

    'Form overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal Disposing As Boolean)
        If Disposing AndAlso components IsNot Nothing Then
            components.Dispose()
        End If
        MyBase.Dispose(Disposing)
    End Sub

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer
    Public ToolTip1 As System.Windows.Forms.ToolTip
    Public WithEvents ToolStrip1 As System.Windows.Forms.ToolStrip
    Public WithEvents mnExit As System.Windows.Forms.ToolStripMenuItem
    Public WithEvents mnExitOya As System.Windows.Forms.ToolStripMenuItem
    Public WithEvents mnABInput As System.Windows.Forms.ToolStripMenuItem
    Public WithEvents mnOyaHensyu As System.Windows.Forms.ToolStripMenuItem
    Public WithEvents mnSummary As System.Windows.Forms.ToolStripMenuItem
    Public WithEvents mnOperationOya As System.Windows.Forms.ToolStripMenuItem
    Public WithEvents mnUtilityOya As System.Windows.Forms.ToolStripMenuItem
    Public WithEvents MenuStrip1 As System.Windows.Forms.MenuStrip
    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmMDIForm))
        Me.ToolTip1 = New System.Windows.Forms.ToolTip(Me.components)
        Me.ToolStrip1 = New System.Windows.Forms.ToolStrip()
        Me.tsExit = New System.Windows.Forms.ToolStripButton()
        Me.ToolStripSeparator1 = New System.Windows.Forms.ToolStripSeparator()
        Me.tsABInput = New System.Windows.Forms.ToolStripButton()
        Me.tsKamoku = New System.Windows.Forms.ToolStripButton()
        Me.tsYosanInput = New System.Windows.Forms.ToolStripButton()
        Me.ToolStripSeparator5 = New System.Windows.Forms.ToolStripSeparator()
        Me.tsSummary = New System.Windows.Forms.ToolStripButton()
        Me.tsSearch = New System.Windows.Forms.ToolStripButton()
        Me.ToolStripSeparator3 = New System.Windows.Forms.ToolStripSeparator()
        Me.tsSimulation = New System.Windows.Forms.ToolStripButton()
        Me.ToolStripSeparator7 = New System.Windows.Forms.ToolStripSeparator()
        Me.tsCalculator = New System.Windows.Forms.ToolStripButton()
        Me.ToolStripSeparator4 = New System.Windows.Forms.ToolStripSeparator()
        Me.MenuStrip1 = New System.Windows.Forms.MenuStrip()
        Me.mnExitOya = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnExit = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnOyaHensyu = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnABInput = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripSeparator2 = New System.Windows.Forms.ToolStripSeparator()
        Me.mnKamoku = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnYosanInput = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnOperationOya = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnSummary = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripSeparator6 = New System.Windows.Forms.ToolStripSeparator()
        Me.mnSearch = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnOyaYosoku = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnSimulation = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnUtilityOya = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnCalculator = New System.Windows.Forms.ToolStripMenuItem()
        Me.StatusStrip1 = New System.Windows.Forms.StatusStrip()
        Me.ssLabel1 = New System.Windows.Forms.ToolStripStatusLabel()
        Me.ssLabel2 = New System.Windows.Forms.ToolStripStatusLabel()
        Me.ssLabel3 = New System.Windows.Forms.ToolStripStatusLabel()
        Me.ToolStrip1.SuspendLayout()
        Me.MenuStrip1.SuspendLayout()
        Me.StatusStrip1.SuspendLayout()
        Me.SuspendLayout()
        '
        'ToolTip1
        '
        Me.ToolTip1.IsBalloon = True
        '
        'ToolStrip1
        '
        Me.ToolStrip1.GripStyle = System.Windows.Forms.ToolStripGripStyle.Hidden
        Me.ToolStrip1.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.tsExit, Me.ToolStripSeparator1, Me.tsABInput, Me.tsKamoku, Me.tsYosanInput, Me.ToolStripSeparator5, Me.tsSummary, Me.tsSearch, Me.ToolStripSeparator3, Me.tsSimulation, Me.ToolStripSeparator7, Me.tsCalculator, Me.ToolStripSeparator4})
        Me.ToolStrip1.Location = New System.Drawing.Point(0, 26)
        Me.ToolStrip1.Name = "ToolStrip1"
        Me.ToolStrip1.Padding = New System.Windows.Forms.Padding(10, 0, 0, 0)
        Me.ToolStrip1.Size = New System.Drawing.Size(995, 25)
        Me.ToolStrip1.Stretch = True
        Me.ToolStrip1.TabIndex = 0
        '
        'tsExit
        '
        Me.tsExit.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.tsExit.Image = CType(resources.GetObject("tsExit.Image"), System.Drawing.Image)
        Me.tsExit.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.tsExit.Name = "tsExit"
        Me.tsExit.Size = New System.Drawing.Size(23, 22)
        Me.tsExit.ToolTipText = "終了"
        '
        'ToolStripSeparator1
        '
        Me.ToolStripSeparator1.Name = "ToolStripSeparator1"
        Me.ToolStripSeparator1.Size = New System.Drawing.Size(6, 25)
        '
        'tsABInput
        '
        Me.tsABInput.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.tsABInput.Image = CType(resources.GetObject("tsABInput.Image"), System.Drawing.Image)
        Me.tsABInput.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.tsABInput.Name = "tsABInput"
        Me.tsABInput.Size = New System.Drawing.Size(23, 22)
        Me.tsABInput.ToolTipText = "入出金の入力"
        '
        'tsKamoku
        '
        Me.tsKamoku.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.tsKamoku.Image = CType(resources.GetObject("tsKamoku.Image"), System.Drawing.Image)
        Me.tsKamoku.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.tsKamoku.Name = "tsKamoku"
        Me.tsKamoku.Size = New System.Drawing.Size(23, 22)
        Me.tsKamoku.ToolTipText = "科目のメンテナンス"
        '
        'tsYosanInput
        '
        Me.tsYosanInput.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.tsYosanInput.Image = CType(resources.GetObject("tsYosanInput.Image"), System.Drawing.Image)
        Me.tsYosanInput.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.tsYosanInput.Name = "tsYosanInput"
        Me.tsYosanInput.Size = New System.Drawing.Size(23, 22)
        Me.tsYosanInput.ToolTipText = "予算の入力"
        '
        'ToolStripSeparator5
        '
        Me.ToolStripSeparator5.Name = "ToolStripSeparator5"
        Me.ToolStripSeparator5.Size = New System.Drawing.Size(6, 25)
        '
        'tsSummary
        '
        Me.tsSummary.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.tsSummary.Image = CType(resources.GetObject("tsSummary.Image"), System.Drawing.Image)
        Me.tsSummary.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.tsSummary.Name = "tsSummary"
        Me.tsSummary.Size = New System.Drawing.Size(23, 22)
        Me.tsSummary.ToolTipText = "実績集計"
        '
        'tsSearch
        '
        Me.tsSearch.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.tsSearch.Image = CType(resources.GetObject("tsSearch.Image"), System.Drawing.Image)
        Me.tsSearch.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.tsSearch.Name = "tsSearch"
        Me.tsSearch.Size = New System.Drawing.Size(23, 22)
        Me.tsSearch.ToolTipText = "検索"
        '
        'ToolStripSeparator3
        '
        Me.ToolStripSeparator3.Name = "ToolStripSeparator3"
        Me.ToolStripSeparator3.Size = New System.Drawing.Size(6, 25)
        '
        'tsSimulation
        '
        Me.tsSimulation.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.tsSimulation.Image = CType(resources.GetObject("tsSimulation.Image"), System.Drawing.Image)
        Me.tsSimulation.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.tsSimulation.Name = "tsSimulation"
        Me.tsSimulation.Size = New System.Drawing.Size(23, 22)
        Me.tsSimulation.ToolTipText = "収支予測計算"
        '
        'ToolStripSeparator7
        '
        Me.ToolStripSeparator7.Name = "ToolStripSeparator7"
        Me.ToolStripSeparator7.Size = New System.Drawing.Size(6, 25)
        '
        'tsCalculator
        '
        Me.tsCalculator.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.tsCalculator.Image = CType(resources.GetObject("tsCalculator.Image"), System.Drawing.Image)
        Me.tsCalculator.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.tsCalculator.Name = "tsCalculator"
        Me.tsCalculator.Size = New System.Drawing.Size(23, 22)
        Me.tsCalculator.ToolTipText = "電卓"
        '
        'ToolStripSeparator4
        '
        Me.ToolStripSeparator4.Name = "ToolStripSeparator4"
        Me.ToolStripSeparator4.Size = New System.Drawing.Size(6, 25)
        '
        'MenuStrip1
        '
        Me.MenuStrip1.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.mnExitOya, Me.mnOyaHensyu, Me.mnOperationOya, Me.mnOyaYosoku, Me.mnUtilityOya})
        Me.MenuStrip1.Location = New System.Drawing.Point(0, 0)
        Me.MenuStrip1.Name = "MenuStrip1"
        Me.MenuStrip1.Size = New System.Drawing.Size(995, 26)
        Me.MenuStrip1.TabIndex = 2
        '
        'mnExitOya
        '
        Me.mnExitOya.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.mnExit})
        Me.mnExitOya.Name = "mnExitOya"
        Me.mnExitOya.Size = New System.Drawing.Size(89, 22)
        Me.mnExitOya.Text = " ファイル(&F)"
        '
        'mnExit
        '
        Me.mnExit.Image = CType(resources.GetObject("mnExit.Image"), System.Drawing.Image)
        Me.mnExit.Name = "mnExit"
        Me.mnExit.Size = New System.Drawing.Size(118, 22)
        Me.mnExit.Text = "終了(&X)"
        '
        'mnOyaHensyu
        '
        Me.mnOyaHensyu.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.mnABInput, Me.ToolStripSeparator2, Me.mnKamoku, Me.mnYosanInput})
        Me.mnOyaHensyu.Name = "mnOyaHensyu"
        Me.mnOyaHensyu.Size = New System.Drawing.Size(61, 22)
        Me.mnOyaHensyu.Text = "入力(&E)"
        '
        'mnABInput
        '
        Me.mnABInput.Image = CType(resources.GetObject("mnABInput.Image"), System.Drawing.Image)
        Me.mnABInput.Name = "mnABInput"
        Me.mnABInput.Size = New System.Drawing.Size(202, 22)
        Me.mnABInput.Text = "収支実績入力(&I)"
        '
        'ToolStripSeparator2
        '
        Me.ToolStripSeparator2.Name = "ToolStripSeparator2"
        Me.ToolStripSeparator2.Size = New System.Drawing.Size(199, 6)
        '
        'mnKamoku
        '
        Me.mnKamoku.Image = CType(resources.GetObject("mnKamoku.Image"), System.Drawing.Image)
        Me.mnKamoku.Name = "mnKamoku"
        Me.mnKamoku.Size = New System.Drawing.Size(202, 22)
        Me.mnKamoku.Text = "科目のメンテナンス(&K)"
        '
        'mnYosanInput
        '
        Me.mnYosanInput.Image = CType(resources.GetObject("mnYosanInput.Image"), System.Drawing.Image)
        Me.mnYosanInput.Name = "mnYosanInput"
        Me.mnYosanInput.Size = New System.Drawing.Size(202, 22)
        Me.mnYosanInput.Text = "予算の入力(&Y)"
        '
        'mnOperationOya
        '
        Me.mnOperationOya.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.mnSummary, Me.ToolStripSeparator6, Me.mnSearch})
        Me.mnOperationOya.Name = "mnOperationOya"
        Me.mnOperationOya.Size = New System.Drawing.Size(62, 22)
        Me.mnOperationOya.Text = "表示(&V)"
        '
        'mnSummary
        '
        Me.mnSummary.Image = CType(resources.GetObject("mnSummary.Image"), System.Drawing.Image)
        Me.mnSummary.Name = "mnSummary"
        Me.mnSummary.Size = New System.Drawing.Size(142, 22)
        Me.mnSummary.Text = "実績集計(&A)"
        '
        'ToolStripSeparator6
        '
        Me.ToolStripSeparator6.Name = "ToolStripSeparator6"
        Me.ToolStripSeparator6.Size = New System.Drawing.Size(139, 6)
        '
        'mnSearch
        '
        Me.mnSearch.Image = CType(resources.GetObject("mnSearch.Image"), System.Drawing.Image)
        Me.mnSearch.Name = "mnSearch"
        Me.mnSearch.Size = New System.Drawing.Size(142, 22)
        Me.mnSearch.Text = "検索(&S)"
        '
        'mnOyaYosoku
        '
        Me.mnOyaYosoku.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.mnSimulation})
        Me.mnOyaYosoku.Name = "mnOyaYosoku"
        Me.mnOyaYosoku.Size = New System.Drawing.Size(86, 22)
        Me.mnOyaYosoku.Text = "収支予測(&Y)"
        '
        'mnSimulation
        '
        Me.mnSimulation.Image = CType(resources.GetObject("mnSimulation.Image"), System.Drawing.Image)
        Me.mnSimulation.Name = "mnSimulation"
        Me.mnSimulation.Size = New System.Drawing.Size(166, 22)
        Me.mnSimulation.Text = "収支予測計算(&Y)"
        '
        'mnUtilityOya
        '
        Me.mnUtilityOya.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.mnCalculator})
        Me.mnUtilityOya.Name = "mnUtilityOya"
        Me.mnUtilityOya.Size = New System.Drawing.Size(63, 22)
        Me.mnUtilityOya.Text = "補助(&O)"
        '
        'mnCalculator
        '
        Me.mnCalculator.Image = CType(resources.GetObject("mnCalculator.Image"), System.Drawing.Image)
        Me.mnCalculator.Name = "mnCalculator"
        Me.mnCalculator.Size = New System.Drawing.Size(152, 22)
        Me.mnCalculator.Text = "電卓(&O)"
        '
        'StatusStrip1
        '
        Me.StatusStrip1.BackColor = System.Drawing.Color.Transparent
        Me.StatusStrip1.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.ssLabel1, Me.ssLabel2, Me.ssLabel3})
        Me.StatusStrip1.Location = New System.Drawing.Point(0, 620)
        Me.StatusStrip1.Name = "StatusStrip1"
        Me.StatusStrip1.Size = New System.Drawing.Size(995, 23)
        Me.StatusStrip1.TabIndex = 4
        Me.StatusStrip1.Text = "StatusStrip1"
        '
        'ssLabel1
        '
        Me.ssLabel1.Name = "ssLabel1"
        Me.ssLabel1.Size = New System.Drawing.Size(58, 18)
        Me.ssLabel1.Text = "ssLabel1"
        Me.ssLabel1.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'ssLabel2
        '
        Me.ssLabel2.Name = "ssLabel2"
        Me.ssLabel2.Size = New System.Drawing.Size(58, 18)
        Me.ssLabel2.Text = "ssLabel2"
        Me.ssLabel2.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'ssLabel3
        '
        Me.ssLabel3.Name = "ssLabel3"
        Me.ssLabel3.Size = New System.Drawing.Size(864, 18)
        Me.ssLabel3.Spring = True
        Me.ssLabel3.Text = "ssLabel3"
        Me.ssLabel3.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'frmMDIForm
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(96.0!, 96.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Dpi
        Me.BackColor = System.Drawing.Color.White
        Me.ClientSize = New System.Drawing.Size(995, 643)
        Me.Controls.Add(Me.StatusStrip1)
        Me.Controls.Add(Me.ToolStrip1)
        Me.Controls.Add(Me.MenuStrip1)
        Me.Cursor = System.Windows.Forms.Cursors.Default
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.IsMdiContainer = True
        Me.Location = New System.Drawing.Point(3, 41)
        Me.MinimumSize = New System.Drawing.Size(916, 587)
        Me.Name = "frmMDIForm"
        Me.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "徒然AccountBook.NX"
        Me.ToolStrip1.ResumeLayout(False)
        Me.ToolStrip1.PerformLayout()
        Me.MenuStrip1.ResumeLayout(False)
        Me.MenuStrip1.PerformLayout()
        Me.StatusStrip1.ResumeLayout(False)
        Me.StatusStrip1.PerformLayout()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents tsExit As System.Windows.Forms.ToolStripButton
    Friend WithEvents tsABInput As System.Windows.Forms.ToolStripButton
    Friend WithEvents tsSummary As System.Windows.Forms.ToolStripButton
    Friend WithEvents ToolStripSeparator1 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents ToolStripSeparator3 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents ToolStripSeparator4 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents StatusStrip1 As System.Windows.Forms.StatusStrip
    Friend WithEvents ssLabel1 As System.Windows.Forms.ToolStripStatusLabel
    Friend WithEvents ssLabel2 As System.Windows.Forms.ToolStripStatusLabel
    Friend WithEvents ssLabel3 As System.Windows.Forms.ToolStripStatusLabel
    Friend WithEvents ToolStripSeparator5 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents ToolStripSeparator2 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents mnKamoku As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents tsKamoku As System.Windows.Forms.ToolStripButton
    Friend WithEvents tsYosanInput As System.Windows.Forms.ToolStripButton
    Friend WithEvents mnYosanInput As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents tsSearch As System.Windows.Forms.ToolStripButton
    Friend WithEvents ToolStripSeparator6 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents mnSearch As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents tsSimulation As System.Windows.Forms.ToolStripButton
    Friend WithEvents ToolStripSeparator7 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents tsCalculator As System.Windows.Forms.ToolStripButton
    Friend WithEvents mnCalculator As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnOyaYosoku As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnSimulation As System.Windows.Forms.ToolStripMenuItem
End Class
