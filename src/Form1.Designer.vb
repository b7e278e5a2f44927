<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class Form1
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
        Me.MenuStrip1 = New System.Windows.Forms.MenuStrip
        Me.menuFile = New System.Windows.Forms.ToolStripMenuItem
        Me.menuNew = New System.Windows.Forms.ToolStripMenuItem
        Me.menuOpen = New System.Windows.Forms.ToolStripMenuItem
        Me.menuReload = New System.Windows.Forms.ToolStripMenuItem
        Me.menuReloadAuto = New System.Windows.Forms.ToolStripMenuItem
        Me.toolStripMenuItem1 = New System.Windows.Forms.ToolStripSeparator
        Me.menuReloadSJIS = New System.Windows.Forms.ToolStripMenuItem
        Me.menuReloadEUC = New System.Windows.Forms.ToolStripMenuItem
        Me.menuReloadJIS = New System.Windows.Forms.ToolStripMenuItem
        Me.menuReloadU16LE = New System.Windows.Forms.ToolStripMenuItem
        Me.menuReloadU16BE = New System.Windows.Forms.ToolStripMenuItem
        Me.menuReloadUTF8 = New System.Windows.Forms.ToolStripMenuItem
        Me.menuReloadUTF8B = New System.Windows.Forms.ToolStripMenuItem
        Me.menuReloadUTF7 = New System.Windows.Forms.ToolStripMenuItem
        Me.menuReloadASCII = New System.Windows.Forms.ToolStripMenuItem
        Me.menuSaveAs = New System.Windows.Forms.ToolStripMenuItem
        Me.statusStrip1 = New System.Windows.Forms.StatusStrip
        Me.toolStripDropDownButton1 = New System.Windows.Forms.ToolStripDropDownButton
        Me.ddSJIS = New System.Windows.Forms.ToolStripMenuItem
        Me.ddEUC = New System.Windows.Forms.ToolStripMenuItem
        Me.ddJIS = New System.Windows.Forms.ToolStripMenuItem
        Me.ddU16LE = New System.Windows.Forms.ToolStripMenuItem
        Me.ddU16BE = New System.Windows.Forms.ToolStripMenuItem
        Me.ddUTF8 = New System.Windows.Forms.ToolStripMenuItem
        Me.ddUTF8B = New System.Windows.Forms.ToolStripMenuItem
        Me.ddUTF7 = New System.Windows.Forms.ToolStripMenuItem
        Me.ddASCII = New System.Windows.Forms.ToolStripMenuItem
        Me.toolStripStatusLabel1 = New System.Windows.Forms.ToolStripStatusLabel
        Me.textBox1 = New System.Windows.Forms.TextBox
        Me.saveFileDialog1 = New System.Windows.Forms.SaveFileDialog
        Me.openFileDialog1 = New System.Windows.Forms.OpenFileDialog
        Me.MenuStrip1.SuspendLayout()
        Me.statusStrip1.SuspendLayout()
        Me.SuspendLayout()
        '
        'MenuStrip1
        '
        Me.MenuStrip1.Font = New System.Drawing.Font("MS UI Gothic", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.MenuStrip1.GripStyle = System.Windows.Forms.ToolStripGripStyle.Visible
        Me.MenuStrip1.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.menuFile})
        Me.MenuStrip1.Location = New System.Drawing.Point(0, 0)
        Me.MenuStrip1.Name = "MenuStrip1"
        Me.MenuStrip1.Size = New System.Drawing.Size(292, 24)
        Me.MenuStrip1.TabIndex = 3
        Me.MenuStrip1.Text = "MenuStrip2"
        '
        'menuFile
        '
        Me.menuFile.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.menuNew, Me.menuOpen, Me.menuReload, Me.menuSaveAs})
        Me.menuFile.Name = "menuFile"
        Me.menuFile.Size = New System.Drawing.Size(66, 20)
        Me.menuFile.Text = "ファイル(&F)"
        '
        'menuNew
        '
        Me.menuNew.Name = "menuNew"
        Me.menuNew.Size = New System.Drawing.Size(164, 22)
        Me.menuNew.Text = "新規作成"
        '
        'menuOpen
        '
        Me.menuOpen.Name = "menuOpen"
        Me.menuOpen.Size = New System.Drawing.Size(164, 22)
        Me.menuOpen.Text = "開く..."
        '
        'menuReload
        '
        Me.menuReload.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.menuReloadAuto, Me.toolStripMenuItem1, Me.menuReloadSJIS, Me.menuReloadEUC, Me.menuReloadJIS, Me.menuReloadU16LE, Me.menuReloadU16BE, Me.menuReloadUTF8, Me.menuReloadUTF8B, Me.menuReloadUTF7, Me.menuReloadASCII})
        Me.menuReload.Name = "menuReload"
        Me.menuReload.Size = New System.Drawing.Size(164, 22)
        Me.menuReload.Text = "開き直す"
        '
        'menuReloadAuto
        '
        Me.menuReloadAuto.Name = "menuReloadAuto"
        Me.menuReloadAuto.Size = New System.Drawing.Size(243, 22)
        Me.menuReloadAuto.Text = "自動判別して開き直す"
        '
        'toolStripMenuItem1
        '
        Me.toolStripMenuItem1.Name = "toolStripMenuItem1"
        Me.toolStripMenuItem1.Size = New System.Drawing.Size(240, 6)
        '
        'menuReloadSJIS
        '
        Me.menuReloadSJIS.Name = "menuReloadSJIS"
        Me.menuReloadSJIS.Size = New System.Drawing.Size(243, 22)
        Me.menuReloadSJIS.Text = "SJISとして開き直す"
        '
        'menuReloadEUC
        '
        Me.menuReloadEUC.Name = "menuReloadEUC"
        Me.menuReloadEUC.Size = New System.Drawing.Size(243, 22)
        Me.menuReloadEUC.Text = "EUCとして開き直す"
        '
        'menuReloadJIS
        '
        Me.menuReloadJIS.Name = "menuReloadJIS"
        Me.menuReloadJIS.Size = New System.Drawing.Size(243, 22)
        Me.menuReloadJIS.Text = "JISとして開き直す"
        '
        'menuReloadU16LE
        '
        Me.menuReloadU16LE.Name = "menuReloadU16LE"
        Me.menuReloadU16LE.Size = New System.Drawing.Size(243, 22)
        Me.menuReloadU16LE.Text = "Unicodeとして開き直す"
        '
        'menuReloadU16BE
        '
        Me.menuReloadU16BE.Name = "menuReloadU16BE"
        Me.menuReloadU16BE.Size = New System.Drawing.Size(243, 22)
        Me.menuReloadU16BE.Text = "Unicode(Big Endian)として開き直す"
        '
        'menuReloadUTF8
        '
        Me.menuReloadUTF8.Name = "menuReloadUTF8"
        Me.menuReloadUTF8.Size = New System.Drawing.Size(243, 22)
        Me.menuReloadUTF8.Text = "UTF-8として開き直す"
        '
        'menuReloadUTF8B
        '
        Me.menuReloadUTF8B.Name = "menuReloadUTF8B"
        Me.menuReloadUTF8B.Size = New System.Drawing.Size(243, 22)
        Me.menuReloadUTF8B.Text = "UTF-8(BOM)として開き直す"
        '
        'menuReloadUTF7
        '
        Me.menuReloadUTF7.Name = "menuReloadUTF7"
        Me.menuReloadUTF7.Size = New System.Drawing.Size(243, 22)
        Me.menuReloadUTF7.Text = "UTF-7として開き直す"
        '
        'menuReloadASCII
        '
        Me.menuReloadASCII.Name = "menuReloadASCII"
        Me.menuReloadASCII.Size = New System.Drawing.Size(243, 22)
        Me.menuReloadASCII.Text = "欧文として開き直す"
        '
        'menuSaveAs
        '
        Me.menuSaveAs.Name = "menuSaveAs"
        Me.menuSaveAs.Size = New System.Drawing.Size(164, 22)
        Me.menuSaveAs.Text = "名前を付けて保存..."
        '
        'statusStrip1
        '
        Me.statusStrip1.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.toolStripDropDownButton1, Me.toolStripStatusLabel1})
        Me.statusStrip1.Location = New System.Drawing.Point(0, 255)
        Me.statusStrip1.Name = "statusStrip1"
        Me.statusStrip1.Size = New System.Drawing.Size(292, 22)
        Me.statusStrip1.TabIndex = 4
        Me.statusStrip1.Text = "statusStrip1"
        '
        'toolStripDropDownButton1
        '
        Me.toolStripDropDownButton1.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Text
        Me.toolStripDropDownButton1.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.ddSJIS, Me.ddEUC, Me.ddJIS, Me.ddU16LE, Me.ddU16BE, Me.ddUTF8, Me.ddUTF8B, Me.ddUTF7, Me.ddASCII})
        Me.toolStripDropDownButton1.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.toolStripDropDownButton1.Name = "toolStripDropDownButton1"
        Me.toolStripDropDownButton1.Size = New System.Drawing.Size(102, 20)
        Me.toolStripDropDownButton1.Text = "ドロップダウン"
        '
        'ddSJIS
        '
        Me.ddSJIS.Name = "ddSJIS"
        Me.ddSJIS.Size = New System.Drawing.Size(184, 22)
        Me.ddSJIS.Text = "SJIS"
        '
        'ddEUC
        '
        Me.ddEUC.Name = "ddEUC"
        Me.ddEUC.Size = New System.Drawing.Size(184, 22)
        Me.ddEUC.Text = "EUC"
        '
        'ddJIS
        '
        Me.ddJIS.Name = "ddJIS"
        Me.ddJIS.Size = New System.Drawing.Size(184, 22)
        Me.ddJIS.Text = "JIS"
        '
        'ddU16LE
        '
        Me.ddU16LE.Name = "ddU16LE"
        Me.ddU16LE.Size = New System.Drawing.Size(184, 22)
        Me.ddU16LE.Text = "Unicode"
        '
        'ddU16BE
        '
        Me.ddU16BE.Name = "ddU16BE"
        Me.ddU16BE.Size = New System.Drawing.Size(184, 22)
        Me.ddU16BE.Text = "Unicode(Big Endian)"
        '
        'ddUTF8
        '
        Me.ddUTF8.Name = "ddUTF8"
        Me.ddUTF8.Size = New System.Drawing.Size(184, 22)
        Me.ddUTF8.Text = "UTF-8"
        '
        'ddUTF8B
        '
        Me.ddUTF8B.Name = "ddUTF8B"
        Me.ddUTF8B.Size = New System.Drawing.Size(184, 22)
        Me.ddUTF8B.Text = "UTF-8(BOM)"
        '
        'ddUTF7
        '
        Me.ddUTF7.Name = "ddUTF7"
        Me.ddUTF7.Size = New System.Drawing.Size(184, 22)
        Me.ddUTF7.Text = "UTF-7"
        '
        'ddASCII
        '
        Me.ddASCII.Name = "ddASCII"
        Me.ddASCII.Size = New System.Drawing.Size(184, 22)
        Me.ddASCII.Text = "欧文"
        '
        'toolStripStatusLabel1
        '
        Me.toolStripStatusLabel1.BorderSides = CType((System.Windows.Forms.ToolStripStatusLabelBorderSides.Left Or System.Windows.Forms.ToolStripStatusLabelBorderSides.Right), System.Windows.Forms.ToolStripStatusLabelBorderSides)
        Me.toolStripStatusLabel1.Name = "toolStripStatusLabel1"
        Me.toolStripStatusLabel1.Size = New System.Drawing.Size(175, 17)
        Me.toolStripStatusLabel1.Spring = True
        Me.toolStripStatusLabel1.Text = "ラベル"
        '
        'textBox1
        '
        Me.textBox1.AcceptsReturn = True
        Me.textBox1.AcceptsTab = True
        Me.textBox1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.textBox1.Location = New System.Drawing.Point(0, 24)
        Me.textBox1.MaxLength = 0
        Me.textBox1.Multiline = True
        Me.textBox1.Name = "textBox1"
        Me.textBox1.ScrollBars = System.Windows.Forms.ScrollBars.Vertical
        Me.textBox1.Size = New System.Drawing.Size(292, 231)
        Me.textBox1.TabIndex = 5
        '
        'openFileDialog1
        '
        Me.openFileDialog1.FileName = "openFileDialog1"
        '
        'Form1
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 12.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(292, 277)
        Me.Controls.Add(Me.textBox1)
        Me.Controls.Add(Me.statusStrip1)
        Me.Controls.Add(Me.MenuStrip1)
        Me.Name = "Form1"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.WindowsDefaultBounds
        Me.Text = "Form1"
        Me.MenuStrip1.ResumeLayout(False)
        Me.MenuStrip1.PerformLayout()
        Me.statusStrip1.ResumeLayout(False)
        Me.statusStrip1.PerformLayout()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Private WithEvents MenuStrip1 As System.Windows.Forms.MenuStrip
    Private WithEvents menuFile As System.Windows.Forms.ToolStripMenuItem
    Private WithEvents menuNew As System.Windows.Forms.ToolStripMenuItem
    Private WithEvents menuOpen As System.Windows.Forms.ToolStripMenuItem
    Private WithEvents menuReload As System.Windows.Forms.ToolStripMenuItem
    Private WithEvents menuReloadAuto As System.Windows.Forms.ToolStripMenuItem
    Private WithEvents toolStripMenuItem1 As System.Windows.Forms.ToolStripSeparator
    Private WithEvents menuReloadSJIS As System.Windows.Forms.ToolStripMenuItem
    Private WithEvents menuReloadEUC As System.Windows.Forms.ToolStripMenuItem
    Private WithEvents menuReloadJIS As System.Windows.Forms.ToolStripMenuItem
    Private WithEvents menuReloadU16LE As System.Windows.Forms.ToolStripMenuItem
    Private WithEvents menuReloadU16BE As System.Windows.Forms.ToolStripMenuItem
    Private WithEvents menuReloadUTF8 As System.Windows.Forms.ToolStripMenuItem
    Private WithEvents menuReloadUTF8B As System.Windows.Forms.ToolStripMenuItem
    Private WithEvents menuReloadUTF7 As System.Windows.Forms.ToolStripMenuItem
    Private WithEvents menuReloadASCII As System.Windows.Forms.ToolStripMenuItem
    Private WithEvents menuSaveAs As System.Windows.Forms.ToolStripMenuItem
    Private WithEvents statusStrip1 As System.Windows.Forms.StatusStrip
    Private WithEvents toolStripDropDownButton1 As System.Windows.Forms.ToolStripDropDownButton
    Private WithEvents ddSJIS As System.Windows.Forms.ToolStripMenuItem
    Private WithEvents ddEUC As System.Windows.Forms.ToolStripMenuItem
    Private WithEvents ddJIS As System.Windows.Forms.ToolStripMenuItem
    Private WithEvents ddU16LE As System.Windows.Forms.ToolStripMenuItem
    Private WithEvents ddU16BE As System.Windows.Forms.ToolStripMenuItem
    Private WithEvents ddUTF8 As System.Windows.Forms.ToolStripMenuItem
    Private WithEvents ddUTF8B As System.Windows.Forms.ToolStripMenuItem
    Private WithEvents ddUTF7 As System.Windows.Forms.ToolStripMenuItem
    Private WithEvents ddASCII As System.Windows.Forms.ToolStripMenuItem
    Private WithEvents toolStripStatusLabel1 As System.Windows.Forms.ToolStripStatusLabel
    Private WithEvents textBox1 As System.Windows.Forms.TextBox
    Private WithEvents saveFileDialog1 As System.Windows.Forms.SaveFileDialog
    Private WithEvents openFileDialog1 As System.Windows.Forms.OpenFileDialog

End Class
