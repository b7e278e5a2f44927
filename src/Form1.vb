''' <summary>
''' A single-window text editor that holds one file path and one save encoding beside the text box.
''' ActionNew and ActionLoad update the text, the status label, fileName and currentEncoding
''' together, and every open, reload and new command goes through one of them. The drop-down items
''' change only currentEncoding, which Save As then uses to write the text. An empty fileName marks
''' an unsaved document, and the File menu checks it each time it opens to decide whether Reload is
''' enabled.
''' </summary>
Public Class Form1
    ''' <summary>
    ''' Encoding for the next Save As, shown on toolStripDropDownButton1. ActionNew sets it to SJis,
    ''' and successful loads and the drop-down items also set it.
    ''' </summary>
    Private currentEncoding As EncodingOperation.EncodingJP
    ''' <summary>
    ''' Path of the last successfully loaded or saved file, or "" for a new document. Only
    ''' ActionLoad and menuSaveAs_Click set a path, and each does so only on success.
    ''' </summary>
    Private fileName As String

    ''' <summary>
    ''' Maps an encoding to the drop-down button's label. A value matching none of the listed
    ''' members, such as an integer cast to the enum, returns an empty string.
    ''' </summary>
    Private Function EncodingName(ByVal encoding As EncodingOperation.EncodingJP) As String
        Select Case encoding
            Case EncodingOperation.EncodingJP.Ascii
                Return "欧文"
            Case EncodingOperation.EncodingJP.SJis
                Return "SJIS"
            Case EncodingOperation.EncodingJP.EucJp
                Return "EUC"
            Case EncodingOperation.EncodingJP.Jis
                Return "JIS"
            Case EncodingOperation.EncodingJP.Utf_16LE
                Return "Unicode"
            Case EncodingOperation.EncodingJP.Utf_16BE
                Return "Unicode(Big Endian)"
            Case EncodingOperation.EncodingJP.Utf_8NoBom
                Return "UTF-8"
            Case EncodingOperation.EncodingJP.Utf_8Bom
                Return "UTF-8(BOM)"
            Case EncodingOperation.EncodingJP.Utf_7
                Return "UTF-7"
            Case Else
                Return ""
        End Select
    End Function

    ''' <summary>
    ''' Resets to an empty, unsaved document with SJis as the save encoding. Clearing fileName
    ''' disables Reload the next time the File menu opens.
    ''' </summary>
    Private Sub ActionNew()
        currentEncoding = EncodingOperation.EncodingJP.SJis
        Me.toolStripDropDownButton1.Text = EncodingName(currentEncoding)
        fileName = ""
        Me.toolStripStatusLabel1.Text = "新規"
        Me.textBox1.Text = ""
    End Sub
    ''' <summary>
    ''' Success is judged only by the iserror flag that LoadFromFile sets, and the returned content
    ''' is used only when that flag is False.
    ''' </summary>
    Private Sub ActionLoad(ByVal path As String, ByVal encoding As EncodingOperation.EncodingJP)
        Dim iserror As Boolean
        Dim content As String = EncodingOperation.TextFileEncoding.LoadFromFile(path, encoding, True, iserror)
        ' On failure the text, fileName and currentEncoding all stay as they were, so a failed reload
        ' leaves the current document intact.
        If iserror Then
            MessageBox.Show("読み込みに失敗しました！")
        Else
            fileName = path
            Me.toolStripStatusLabel1.Text = fileName
            Me.textBox1.Text = content
            ' encoding is kept exactly as passed, and later saves use it.
            currentEncoding = encoding
            Me.toolStripDropDownButton1.Text = EncodingName(currentEncoding)
        End If
    End Sub

    ''' <summary>
    ''' The form starts in the same state that File &gt; New produces.
    ''' </summary>
    Private Sub Form1_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        ActionNew()

    End Sub

    Private Sub menuNew_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles menuNew.Click
        ActionNew()
    End Sub

    Private Sub menuFile_DropDownOpening(ByVal sender As Object, ByVal e As System.EventArgs) Handles menuFile.DropDownOpening
        ' This is re-evaluated on every opening, so Reload follows fileName after new, open or
        ' save without those handlers touching the menu.
        Me.menuReload.Enabled = fileName <> ""

    End Sub
    Private Sub menuOpen_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles menuOpen.Click
        If Me.openFileDialog1.ShowDialog = System.Windows.Forms.DialogResult.OK Then
            ' Passes the enum value 0 rather than a named member. On success ActionLoad stores
            ' that value in currentEncoding, so the button shows whatever EncodingName returns for
            ' it, which is empty if 0 is none of its listed members.
            ActionLoad(Me.openFileDialog1.FileName, CType(0, EncodingOperation.EncodingJP))
        End If
    End Sub

    Private Sub menuSaveAs_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles menuSaveAs.Click
        If Me.saveFileDialog1.ShowDialog = System.Windows.Forms.DialogResult.OK Then
            ' The text is written in currentEncoding. fileName changes only on success, so a later
            ' reload reads the file just written.
            If EncodingOperation.TextFileEncoding.SaveToFile(Me.saveFileDialog1.FileName, Me.textBox1.Text, currentEncoding) Then
                fileName = Me.saveFileDialog1.FileName
                Me.toolStripStatusLabel1.Text = fileName
            Else
                ' On failure fileName and the status label keep the previous path. currentEncoding
                ' is not changed by saving either way.
                MessageBox.Show("保存に失敗しました！")
            End If
        End If
    End Sub

    Private Sub menuReloadAuto_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles menuReloadAuto.Click
        ' Uses the same value 0 as menuOpen_Click, so the result and the button label behave as
        ' they do after Open.
        ActionLoad(fileName, CType(0, EncodingOperation.EncodingJP))
    End Sub
    ''' <summary>
    ''' Each named reload decodes the same file with a fixed encoding, and on success that encoding
    ''' also becomes the save encoding. For example, reloading as EUC and then using Save As writes
    ''' EUC.
    ''' </summary>
    Private Sub menuReloadSJIS_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles menuReloadSJIS.Click
        ActionLoad(fileName, EncodingOperation.EncodingJP.SJis)
    End Sub
    Private Sub menuReloadEUC_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles menuReloadEUC.Click
        ActionLoad(fileName, EncodingOperation.EncodingJP.EucJp)
    End Sub
    Private Sub menuReloadJIS_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles menuReloadJIS.Click
        ActionLoad(fileName, EncodingOperation.EncodingJP.Jis)
    End Sub
    Private Sub menuReloadU16LE_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles menuReloadU16LE.Click
        ActionLoad(fileName, EncodingOperation.EncodingJP.Utf_16LE)
    End Sub
    Private Sub menuReloadU16BE_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles menuReloadU16BE.Click
        ActionLoad(fileName, EncodingOperation.EncodingJP.Utf_16BE)
    End Sub
    Private Sub menuReloadUTF8_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles menuReloadUTF8.Click
        ActionLoad(fileName, EncodingOperation.EncodingJP.Utf_8NoBom)
    End Sub
    Private Sub menuReloadUTF8B_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles menuReloadUTF8B.Click
        ActionLoad(fileName, EncodingOperation.EncodingJP.Utf_8Bom)
    End Sub
    Private Sub menuReloadUTF7_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles menuReloadUTF7.Click
        ActionLoad(fileName, EncodingOperation.EncodingJP.Utf_7)
    End Sub
    Private Sub menuReloadASCII_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles menuReloadASCII.Click
        ActionLoad(fileName, EncodingOperation.EncodingJP.Ascii)
    End Sub

    ''' <summary>
    ''' The drop-down handlers change only the save encoding and its label, and the text box is not
    ''' decoded again. For example, picking UTF-8 after loading as SJIS keeps the displayed text and
    ''' writes it as UTF-8 on the next Save As.
    ''' </summary>
    Private Sub ddSJIS_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ddSJIS.Click
        currentEncoding = EncodingOperation.EncodingJP.SJis
        Me.toolStripDropDownButton1.Text = EncodingName(currentEncoding)
    End Sub
    Private Sub ddEUC_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ddEUC.Click
        currentEncoding = EncodingOperation.EncodingJP.EucJp
        Me.toolStripDropDownButton1.Text = EncodingName(currentEncoding)
    End Sub
    Private Sub ddJIS_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ddJIS.Click
        currentEncoding = EncodingOperation.EncodingJP.Jis
        Me.toolStripDropDownButton1.Text = EncodingName(currentEncoding)
    End Sub
    Private Sub ddU16LE_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ddU16LE.Click
        currentEncoding = EncodingOperation.EncodingJP.Utf_16LE
        Me.toolStripDropDownButton1.Text = EncodingName(currentEncoding)
    End Sub
    Private Sub ddU16BE_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ddU16BE.Click
        currentEncoding = EncodingOperation.EncodingJP.Utf_16BE
        Me.toolStripDropDownButton1.Text = EncodingName(currentEncoding)
    End Sub
    Private Sub ddUTF8_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ddUTF8.Click
        currentEncoding = EncodingOperation.EncodingJP.Utf_8NoBom
        Me.toolStripDropDownButton1.Text = EncodingName(currentEncoding)
    End Sub
    Private Sub ddUTF8B_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ddUTF8B.Click
        currentEncoding = EncodingOperation.EncodingJP.Utf_8Bom
        Me.toolStripDropDownButton1.Text = EncodingName(currentEncoding)
    End Sub
    Private Sub ddUTF7_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ddUTF7.Click
        currentEncoding = EncodingOperation.EncodingJP.Utf_7
        Me.toolStripDropDownButton1.Text = EncodingName(currentEncoding)
    End Sub
    ''' <summary>
    ''' Ascii is shown with the label EncodingName gives it, not with the member name.
    ''' </summary>
    Private Sub ddASCII_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ddASCII.Click
        currentEncoding = EncodingOperation.EncodingJP.Ascii
        Me.toolStripDropDownButton1.Text = EncodingName(currentEncoding)
    End Sub


End Class
