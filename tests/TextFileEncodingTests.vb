''' <summary>
''' The rules of TextFileEncoding that Open, Reopen and Save as rest on.
''' </summary>
Public Class TextFileEncodingTests
    Implements IDisposable

    Private Const Japanese As String = "日本語のテキスト、カタカナと漢字。" & vbCrLf & "abc 123"
    ''' <summary>
    ''' GetTempFileName creates an empty file for each instance; the tests overwrite it and Dispose
    ''' deletes it.
    ''' </summary>
    Private ReadOnly path As String = IO.Path.GetTempFileName()

    Public Sub Dispose() Implements IDisposable.Dispose
        IO.File.Delete(path)
    End Sub

    Private Function Load(ByVal encoding As EncodingJP, ByRef isError As Boolean) As String
        ' True lets a byte-order mark in the file decide the decoding.
        Return TextFileEncoding.LoadFromFile(path, encoding, True, isError)
    End Function

    ''' <summary>
    ''' Each encoding starts with its own bytes (its byte-order mark, or the first character), and
    ''' detection reads them back.
    ''' </summary>
    <Theory>
    <InlineData(EncodingJP.SJis, "93-FA")>
    <InlineData(EncodingJP.EucJp, "C6-FC")>
    <InlineData(EncodingJP.Jis, "1B-24-42")>
    <InlineData(EncodingJP.Utf_16LE, "FF-FE")>
    <InlineData(EncodingJP.Utf_16BE, "FE-FF")>
    <InlineData(EncodingJP.Utf_8NoBom, "E6-97-A5")>
    <InlineData(EncodingJP.Utf_8Bom, "EF-BB-BF")>
    <InlineData(0, "E6-97-A5")>
    Public Sub SavedTextIsDetectedAgain(ByVal encoding As EncodingJP, ByVal start As String)
        ' It starts True so that the assertion below shows loading sets it False.
        Dim isError As Boolean = True
        Assert.True(TextFileEncoding.SaveToFile(path, Japanese, encoding))
        ' Encoding 0 saves UTF-8 without a mark, which is why it starts with the same bytes as
        ' Utf_8NoBom.
        Assert.StartsWith(start, BitConverter.ToString(IO.File.ReadAllBytes(path)))
        Assert.Equal(Japanese, Load(0, isError))
        Assert.False(isError)
    End Sub

    <Fact>
    Public Sub SevenBitBytesAreAscii()
        Dim isError As Boolean
        TextFileEncoding.SaveToFile(path, Japanese, EncodingJP.Utf_7)
        Assert.Equal(Japanese, System.Text.Encoding.UTF7.GetString(IO.File.ReadAllBytes(path)))
        ' UTF-7 writes only bytes below 80, so detection takes the file for ASCII and returns the
        ' encoded form rather than the Japanese; only asking for Utf_7 decodes it.
        Assert.Equal(System.Text.Encoding.ASCII.GetString(IO.File.ReadAllBytes(path)), Load(0, isError))
        Assert.Equal(Japanese, Load(EncodingJP.Utf_7, isError))
        IO.File.WriteAllBytes(path, {})
        ' An empty file passes the all-bytes-below-80 check and loads as an empty string without
        ' an error.
        Assert.Equal("", Load(0, isError))
        Assert.False(isError)
    End Sub

    <Fact>
    Public Sub AByteOrderMarkDecidesOverTheAskedEncoding()
        Dim isError As Boolean
        TextFileEncoding.SaveToFile(path, Japanese, EncodingJP.Utf_8Bom)
        ' The UTF-8 mark wins over the SJis that was asked for, because Load passes True for
        ' byte-order-mark detection.
        Assert.Equal(Japanese, Load(EncodingJP.SJis, isError))
    End Sub

    <Fact>
    Public Sub FilesThatCantBeReadOrWrittenAreErrors()
        Dim isError As Boolean
        Assert.Equal("", TextFileEncoding.LoadFromFile(path & ".missing", EncodingJP.SJis, True, isError))
        Assert.True(isError)
        ' A directory path can't be read as a file, so this is an error even when detection is
        ' asked for.
        Assert.Equal("", TextFileEncoding.LoadFromFile(IO.Path.GetTempPath(), 0, True, isError))
        Assert.True(isError)
        Assert.False(TextFileEncoding.SaveToFile(IO.Path.Combine(path & ".missing", "a.txt"), Japanese, EncodingJP.SJis))
    End Sub

End Class
