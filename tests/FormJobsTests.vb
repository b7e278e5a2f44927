''' <summary>
''' One test a job of JOBS.md, run through Form1 as a user runs it: its menu and drop-down items
''' are clicked, and the modal windows they open are answered with their default button.
''' </summary>
Public Class FormJobsTests
    Implements IDisposable

    ''' <summary>
    ''' The same text that the tests write, save and expect back; it mixes kana, kanji, a CRLF line
    ''' break and ASCII, so a wrong decoding changes it.
    ''' </summary>
    Private Const Japanese As String = "日本語のテキスト、カタカナと漢字。" & vbCrLf & "abc 123"
    Private ReadOnly form As New Form1()
    ''' <summary>
    ''' Each instance gets a new folder under the temp path, and Dispose removes it with everything
    ''' in it.
    ''' </summary>
    Private ReadOnly folder As String = IO.Path.Combine(IO.Path.GetTempPath(), IO.Path.GetRandomFileName())

    Public Sub New()
        IO.Directory.CreateDirectory(folder)
        ' Showing the form puts it in Application.OpenForms, where Answering tells it apart from
        ' the dialogs it opens.
        form.Show()
    End Sub

    Public Sub Dispose() Implements IDisposable.Dispose
        form.Dispose()
        IO.Directory.Delete(folder, True)
    End Sub

    ''' <summary>
    ''' The designer's controls are private WithEvents properties of Form1.
    ''' </summary>
    Private Function Item(ByVal name As String) As Object
        ' The result is late-bound, so callers use it as whatever control the name refers to; a
        ' misspelt name makes GetProperty return Nothing and fails only at run time.
        Return GetType(Form1).GetProperty(name, BindingFlags.NonPublic Or BindingFlags.Instance).GetValue(form)
    End Function

    ''' <summary>
    ''' Runs the action, pressing the default button of each file dialog or message box it opens.
    ''' Returns the texts of the message boxes, which Mono's message box keeps in msgbox_text.
    ''' </summary>
    Private Function Answering(ByVal action As Action) As String
        Dim messages As String = ""
        ' A WinForms timer ticks only while a message loop runs, so when the action blocks in a
        ' modal dialog, that dialog's own loop keeps it ticking and each tick answers the windows
        ' open then. The timer is disposed at End Using, which stops it before the texts are
        ' returned.
        Using timer As New Timer With {.Interval = 300}
            AddHandler timer.Tick,
                Sub()
                    ' ToArray copies the list first, because clicking a default button closes that
                    ' window and changes OpenForms.
                    For Each window As Form In Application.OpenForms.Cast(Of Form).ToArray()
                        If window IsNot form Then
                            Dim message As FieldInfo = window.GetType().GetField("msgbox_text", BindingFlags.NonPublic Or BindingFlags.Instance)
                            ' Only message boxes have this field, so file dialogs add nothing and
                            ' an empty result means no message box came up.
                            If message IsNot Nothing Then messages &= message.GetValue(window)
                            window.AcceptButton.PerformClick()
                        End If
                    Next
                End Sub
            timer.Start()
            action()
        End Using
        Return messages
    End Function

    Private Function Click(ByVal name As String) As String
        Return Answering(Sub() Item(name).PerformClick())
    End Function

    Private Function Open(ByVal path As String) As String
        ' Setting FileName beforehand makes the dialog return this path to Form1 once Answering
        ' accepts it.
        Item("openFileDialog1").FileName = path
        Return Click("menuOpen")
    End Function

    Private Function SaveAs(ByVal path As String) As String
        Item("saveFileDialog1").FileName = path
        Return Click("menuSaveAs")
    End Function

    Private Function WriteFile(ByVal name As String, ByVal codePage As Integer) As String
        Dim path As String = IO.Path.Combine(folder, name)
        ' The shared text is written as raw bytes of the given code page, and the full path is
        ' returned.
        IO.File.WriteAllBytes(path, System.Text.Encoding.GetEncoding(codePage).GetBytes(Japanese))
        Return path
    End Function

    Private Function ReloadEnabled() As Boolean
        ' Enabled is read while the File drop-down is open, as a user sees it, and the drop-down
        ' is closed again so later clicks start from a closed menu.
        Item("menuFile").ShowDropDown()
        ReloadEnabled = Item("menuReload").Enabled
        Item("menuFile").HideDropDown()
    End Function

    <Fact>
    Public Sub StartShowsANewSjisDocument()
        Assert.Equal("Form1", form.Text)
        Assert.Equal("SJIS", Item("toolStripDropDownButton1").Text)
        Assert.Equal("新規", Item("toolStripStatusLabel1").Text)
        Assert.Equal("", Item("textBox1").Text)
    End Sub

    <Fact>
    Public Sub NewClearsTheDocumentAndGreysOutReopen()
        ' Picking EUC after the open makes the drop-down differ from the SJIS that New must bring
        ' back.
        Open(WriteFile("euc.txt", 51932))
        Click("ddEUC")
        Assert.True(ReloadEnabled())
        Click("menuNew")
        Assert.Equal("SJIS", Item("toolStripDropDownButton1").Text)
        Assert.Equal("新規", Item("toolStripStatusLabel1").Text)
        Assert.Equal("", Item("textBox1").Text)
        Assert.False(ReloadEnabled())
    End Sub

    <Fact>
    Public Sub OpenShowsTheDetectedTextAndPath()
        Dim path As String = WriteFile("sjis.txt", 932)
        ' An empty result means no message box came up, and the empty drop-down text marks an
        ' encoding found by detection rather than picked.
        Assert.Equal("", Open(path))
        Assert.Equal(Japanese, Item("textBox1").Text)
        Assert.Equal(path, Item("toolStripStatusLabel1").Text)
        Assert.Equal("", Item("toolStripDropDownButton1").Text)
    End Sub

    <Fact>
    Public Sub ReopenDecodesAsTheChosenEncodingAndKeepsTheDocumentOnFailure()
        Dim path As String = WriteFile("euc.txt", 51932)
        Open(path)
        ' EUC-JP bytes decoded as Shift_JIS don't give the text back, which shows that Reopen
        ' really decodes again with the chosen encoding.
        Click("menuReloadSJIS")
        Assert.Equal("SJIS", Item("toolStripDropDownButton1").Text)
        Assert.NotEqual(Japanese, Item("textBox1").Text)
        Click("menuReloadEUC")
        Assert.Equal("EUC", Item("toolStripDropDownButton1").Text)
        Assert.Equal(Japanese, Item("textBox1").Text)
        Click("menuReloadSJIS")
        ' Reopening with detection after a wrong pick brings the text back and empties the
        ' drop-down text.
        Click("menuReloadAuto")
        Assert.Equal("", Item("toolStripDropDownButton1").Text)
        Assert.Equal(Japanese, Item("textBox1").Text)

        ' With the file gone the reload fails: the message box appears, and the text, drop-down
        ' and path from the last good load stay.
        IO.File.Delete(path)
        Assert.Equal("読み込みに失敗しました！", Click("menuReloadUTF8"))
        Assert.Equal(Japanese, Item("textBox1").Text)
        Assert.Equal("", Item("toolStripDropDownButton1").Text)
        Assert.Equal(path, Item("toolStripStatusLabel1").Text)
    End Sub

    <Fact>
    Public Sub SaveAsWritesTheButtonsEncodingAndReopenReadsIt()
        Item("textBox1").Text = Japanese
        Dim path As String = IO.Path.Combine(folder, "saved.txt")
        Assert.Equal("", SaveAs(path))
        ' The drop-down still shows SJIS from start-up, so the file holds the code-page 932 bytes
        ' with no byte-order mark.
        Assert.Equal(System.Text.Encoding.GetEncoding(932).GetBytes(Japanese), IO.File.ReadAllBytes(path))
        Assert.Equal(path, Item("toolStripStatusLabel1").Text)
        Assert.True(ReloadEnabled())
        Item("textBox1").Text = ""
        Click("menuReloadSJIS")
        Assert.Equal(Japanese, Item("textBox1").Text)

        ' This folder doesn't exist, so saving fails, the message box is answered, and the status
        ' keeps the last saved path.
        Assert.Equal("保存に失敗しました！", SaveAs(IO.Path.Combine(folder, "missing", "saved.txt")))
        Assert.Equal(path, Item("toolStripStatusLabel1").Text)
    End Sub

    <Fact>
    Public Sub DropDownPickChangesOnlyTheNextSavesEncoding()
        Open(WriteFile("sjis.txt", 932))
        Click("ddUTF8B")
        Assert.Equal("UTF-8(BOM)", Item("toolStripDropDownButton1").Text)
        Assert.Equal(Japanese, Item("textBox1").Text)
        Dim path As String = IO.Path.Combine(folder, "saved.txt")
        SaveAs(path)
        ' The picked encoding shows in the file as the UTF-8 byte-order mark followed by the UTF-8
        ' bytes.
        Assert.Equal(New System.Text.UTF8Encoding(True).GetPreamble().Concat(System.Text.Encoding.UTF8.GetBytes(Japanese)), IO.File.ReadAllBytes(path))
    End Sub

End Class
