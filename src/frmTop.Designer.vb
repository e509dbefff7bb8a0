<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmTop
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmTop))
        Me.KaikeiBtn1 = New System.Windows.Forms.Button()
        Me.KaikeiBtn2 = New System.Windows.Forms.Button()
        Me.KaikeiBtn3 = New System.Windows.Forms.Button()
        Me.KaikeiBtn4 = New System.Windows.Forms.Button()
        Me.KaikeiBtn5 = New System.Windows.Forms.Button()
        Me.ConfigurationBtn = New System.Windows.Forms.Button()
        Me.BackupBtn = New System.Windows.Forms.Button()
        Me.HelpBtn = New System.Windows.Forms.Button()
        Me.VersionBtn = New System.Windows.Forms.Button()
        Me.CloseBtn = New System.Windows.Forms.Button()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.GroupBox1 = New System.Windows.Forms.GroupBox()
        Me.GroupBox2 = New System.Windows.Forms.GroupBox()
        Me.GroupBox1.SuspendLayout()
        Me.GroupBox2.SuspendLayout()
        Me.SuspendLayout()
        '
        'KaikeiBtn1
        '
        Me.KaikeiBtn1.Cursor = System.Windows.Forms.Cursors.Hand
        Me.KaikeiBtn1.Font = New System.Drawing.Font("メイリオ", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.KaikeiBtn1.Location = New System.Drawing.Point(35, 54)
        Me.KaikeiBtn1.Name = "KaikeiBtn1"
        Me.KaikeiBtn1.Size = New System.Drawing.Size(168, 29)
        Me.KaikeiBtn1.TabIndex = 0
        Me.KaikeiBtn1.Text = "Button1"
        Me.KaikeiBtn1.UseVisualStyleBackColor = True
        '
        'KaikeiBtn2
        '
        Me.KaikeiBtn2.Cursor = System.Windows.Forms.Cursors.Hand
        Me.KaikeiBtn2.Font = New System.Drawing.Font("メイリオ", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.KaikeiBtn2.Location = New System.Drawing.Point(35, 87)
        Me.KaikeiBtn2.Name = "KaikeiBtn2"
        Me.KaikeiBtn2.Size = New System.Drawing.Size(168, 29)
        Me.KaikeiBtn2.TabIndex = 0
        Me.KaikeiBtn2.Text = "Button1"
        Me.KaikeiBtn2.UseVisualStyleBackColor = True
        '
        'KaikeiBtn3
        '
        Me.KaikeiBtn3.Cursor = System.Windows.Forms.Cursors.Hand
        Me.KaikeiBtn3.Font = New System.Drawing.Font("メイリオ", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.KaikeiBtn3.Location = New System.Drawing.Point(35, 120)
        Me.KaikeiBtn3.Name = "KaikeiBtn3"
        Me.KaikeiBtn3.Size = New System.Drawing.Size(168, 29)
        Me.KaikeiBtn3.TabIndex = 0
        Me.KaikeiBtn3.Text = "Button1"
        Me.KaikeiBtn3.UseVisualStyleBackColor = True
        '
        'KaikeiBtn4
        '
        Me.KaikeiBtn4.Cursor = System.Windows.Forms.Cursors.Hand
        Me.KaikeiBtn4.Font = New System.Drawing.Font("メイリオ", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.KaikeiBtn4.Location = New System.Drawing.Point(35, 153)
        Me.KaikeiBtn4.Name = "KaikeiBtn4"
        Me.KaikeiBtn4.Size = New System.Drawing.Size(168, 29)
        Me.KaikeiBtn4.TabIndex = 0
        Me.KaikeiBtn4.Text = "Button1"
        Me.KaikeiBtn4.UseVisualStyleBackColor = True
        '
        'KaikeiBtn5
        '
        Me.KaikeiBtn5.Cursor = System.Windows.Forms.Cursors.Hand
        Me.KaikeiBtn5.Font = New System.Drawing.Font("メイリオ", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.KaikeiBtn5.Location = New System.Drawing.Point(35, 186)
        Me.KaikeiBtn5.Name = "KaikeiBtn5"
        Me.KaikeiBtn5.Size = New System.Drawing.Size(168, 29)
        Me.KaikeiBtn5.TabIndex = 0
        Me.KaikeiBtn5.Text = "Button1"
        Me.KaikeiBtn5.UseVisualStyleBackColor = True
        '
        'ConfigurationBtn
        '
        Me.ConfigurationBtn.Cursor = System.Windows.Forms.Cursors.Hand
        Me.ConfigurationBtn.Font = New System.Drawing.Font("メイリオ", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.ConfigurationBtn.Image = CType(resources.GetObject("ConfigurationBtn.Image"), System.Drawing.Image)
        Me.ConfigurationBtn.ImageAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.ConfigurationBtn.Location = New System.Drawing.Point(31, 51)
        Me.ConfigurationBtn.Name = "ConfigurationBtn"
        Me.ConfigurationBtn.Size = New System.Drawing.Size(168, 29)
        Me.ConfigurationBtn.TabIndex = 0
        Me.ConfigurationBtn.Text = "環境設定"
        Me.ConfigurationBtn.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageBeforeText
        Me.ConfigurationBtn.UseVisualStyleBackColor = True
        '
        'BackupBtn
        '
        Me.BackupBtn.Cursor = System.Windows.Forms.Cursors.Hand
        Me.BackupBtn.Font = New System.Drawing.Font("メイリオ", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.BackupBtn.Image = CType(resources.GetObject("BackupBtn.Image"), System.Drawing.Image)
        Me.BackupBtn.ImageAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.BackupBtn.Location = New System.Drawing.Point(31, 83)
        Me.BackupBtn.Name = "BackupBtn"
        Me.BackupBtn.Size = New System.Drawing.Size(168, 29)
        Me.BackupBtn.TabIndex = 0
        Me.BackupBtn.Text = "バックアップ"
        Me.BackupBtn.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageBeforeText
        Me.BackupBtn.UseVisualStyleBackColor = True
        '
        'HelpBtn
        '
        Me.HelpBtn.Cursor = System.Windows.Forms.Cursors.Hand
        Me.HelpBtn.Font = New System.Drawing.Font("メイリオ", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.HelpBtn.Image = CType(resources.GetObject("HelpBtn.Image"), System.Drawing.Image)
        Me.HelpBtn.Location = New System.Drawing.Point(31, 115)
        Me.HelpBtn.Name = "HelpBtn"
        Me.HelpBtn.Size = New System.Drawing.Size(168, 29)
        Me.HelpBtn.TabIndex = 0
        Me.HelpBtn.Text = "ヘルプ"
        Me.HelpBtn.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.HelpBtn.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageBeforeText
        Me.HelpBtn.UseVisualStyleBackColor = True
        '
        'VersionBtn
        '
        Me.VersionBtn.Cursor = System.Windows.Forms.Cursors.Hand
        Me.VersionBtn.Font = New System.Drawing.Font("メイリオ", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.VersionBtn.Location = New System.Drawing.Point(31, 148)
        Me.VersionBtn.Name = "VersionBtn"
        Me.VersionBtn.Size = New System.Drawing.Size(168, 29)
        Me.VersionBtn.TabIndex = 0
        Me.VersionBtn.Text = "バージョン情報"
        Me.VersionBtn.UseVisualStyleBackColor = True
        '
        'CloseBtn
        '
        Me.CloseBtn.Cursor = System.Windows.Forms.Cursors.Hand
        Me.CloseBtn.Font = New System.Drawing.Font("メイリオ", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.CloseBtn.Image = CType(resources.GetObject("CloseBtn.Image"), System.Drawing.Image)
        Me.CloseBtn.ImageAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.CloseBtn.Location = New System.Drawing.Point(31, 183)
        Me.CloseBtn.Name = "CloseBtn"
        Me.CloseBtn.Size = New System.Drawing.Size(168, 29)
        Me.CloseBtn.TabIndex = 0
        Me.CloseBtn.Text = "閉じる"
        Me.CloseBtn.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageBeforeText
        Me.CloseBtn.UseVisualStyleBackColor = True
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Font = New System.Drawing.Font("メイリオ", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Label1.Location = New System.Drawing.Point(7, 23)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(218, 18)
        Me.Label1.TabIndex = 1
        Me.Label1.Text = "名称は環境設定ﾀﾞｲｱﾛｸﾞで設定できます"
        Me.Label1.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'GroupBox1
        '
        Me.GroupBox1.Controls.Add(Me.Label1)
        Me.GroupBox1.Controls.Add(Me.KaikeiBtn5)
        Me.GroupBox1.Controls.Add(Me.KaikeiBtn1)
        Me.GroupBox1.Controls.Add(Me.KaikeiBtn2)
        Me.GroupBox1.Controls.Add(Me.KaikeiBtn3)
        Me.GroupBox1.Controls.Add(Me.KaikeiBtn4)
        Me.GroupBox1.Font = New System.Drawing.Font("メイリオ", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.GroupBox1.Location = New System.Drawing.Point(22, 23)
        Me.GroupBox1.Name = "GroupBox1"
        Me.GroupBox1.Size = New System.Drawing.Size(240, 243)
        Me.GroupBox1.TabIndex = 2
        Me.GroupBox1.TabStop = False
        Me.GroupBox1.Text = "会計情報を選択します(最大5種)"
        '
        'GroupBox2
        '
        Me.GroupBox2.Controls.Add(Me.CloseBtn)
        Me.GroupBox2.Controls.Add(Me.ConfigurationBtn)
        Me.GroupBox2.Controls.Add(Me.BackupBtn)
        Me.GroupBox2.Controls.Add(Me.HelpBtn)
        Me.GroupBox2.Controls.Add(Me.VersionBtn)
        Me.GroupBox2.Font = New System.Drawing.Font("メイリオ", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.GroupBox2.Location = New System.Drawing.Point(276, 29)
        Me.GroupBox2.Name = "GroupBox2"
        Me.GroupBox2.Size = New System.Drawing.Size(235, 237)
        Me.GroupBox2.TabIndex = 3
        Me.GroupBox2.TabStop = False
        Me.GroupBox2.Text = "環境設定や入力データのバックアップ操作を行うことができます"
        '
        'frmTop
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(96.0!, 96.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Dpi
        Me.ClientSize = New System.Drawing.Size(533, 288)
        Me.Controls.Add(Me.GroupBox2)
        Me.Controls.Add(Me.GroupBox1)
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "frmTop"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "徒然AccountBook.NX"
        Me.GroupBox1.ResumeLayout(False)
        Me.GroupBox1.PerformLayout()
        Me.GroupBox2.ResumeLayout(False)
        Me.ResumeLayout(False)

    End Sub

    Friend WithEvents KaikeiBtn1 As System.Windows.Forms.Button
    Friend WithEvents KaikeiBtn2 As System.Windows.Forms.Button
    Friend WithEvents KaikeiBtn3 As System.Windows.Forms.Button
    Friend WithEvents KaikeiBtn4 As System.Windows.Forms.Button
    Friend WithEvents KaikeiBtn5 As System.Windows.Forms.Button
    Friend WithEvents ConfigurationBtn As System.Windows.Forms.Button
    Friend WithEvents BackupBtn As System.Windows.Forms.Button
    Friend WithEvents HelpBtn As System.Windows.Forms.Button
    Friend WithEvents VersionBtn As System.Windows.Forms.Button
    Friend WithEvents CloseBtn As System.Windows.Forms.Button
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents GroupBox1 As System.Windows.Forms.GroupBox
    Friend WithEvents GroupBox2 As System.Windows.Forms.GroupBox
End Class
