Namespace EncodingOperation

    ''' <summary>
    ''' The encodings a file is read or written in. 0 names none of them: LoadFromFile detects the
    ''' encoding from the bytes, and SaveToFile writes UTF-8 without a byte-order mark.
    ''' </summary>
    Public Enum EncodingJP
        Ascii = 1
        SJis
        EucJp
        Jis
        Utf_16LE
        Utf_16BE
        Utf_8NoBom
        Utf_8Bom
        Utf_7
    End Enum

    Public Class TextFileEncoding

        ''' <summary>
        ''' Reads the file in the given encoding, or in the detected one when it is 0. As with
        ''' StreamReader, detectEncodingFromByteOrderMarks lets a byte-order mark decide the decoding.
        ''' isError is True, and the text empty, when the file can't be read.
        ''' </summary>
        Public Shared Function LoadFromFile(ByVal fileName As String, ByVal encoding As EncodingJP, ByVal detectEncodingFromByteOrderMarks As Boolean, ByRef isError As Boolean) As String
            Try
                Dim bytes As Byte() = System.IO.File.ReadAllBytes(fileName)
                If encoding = 0 Then encoding = Detect(bytes)
                isError = False
                Using reader As New System.IO.StreamReader(New System.IO.MemoryStream(bytes), GetEncoding(encoding), detectEncodingFromByteOrderMarks)
                    Return reader.ReadToEnd()
                End Using
            Catch ex As Exception
                isError = True
                Return ""
            End Try
        End Function

        ''' <summary>
        ''' Writes the text in the given encoding, replacing the file. False when it can't be written.
        ''' </summary>
        Public Shared Function SaveToFile(ByVal fileName As String, ByVal text As String, ByVal encoding As EncodingJP) As Boolean
            Try
                System.IO.File.WriteAllText(fileName, text, GetEncoding(encoding))
                Return True
            Catch ex As Exception
                Return False
            End Try
        End Function

        ''' <summary>
        ''' The Unicode encodings carry their byte-order mark, so that it is written and detected again.
        ''' </summary>
        Private Shared Function GetEncoding(ByVal encoding As EncodingJP) As System.Text.Encoding
            Select Case encoding
                Case EncodingJP.Ascii
                    Return System.Text.Encoding.ASCII
                Case EncodingJP.SJis
                    Return System.Text.Encoding.GetEncoding(932)
                Case EncodingJP.EucJp
                    Return System.Text.Encoding.GetEncoding(51932)
                Case EncodingJP.Jis
                    Return System.Text.Encoding.GetEncoding(50220)
                Case EncodingJP.Utf_16LE
                    Return New System.Text.UnicodeEncoding(False, True)
                Case EncodingJP.Utf_16BE
                    Return New System.Text.UnicodeEncoding(True, True)
                Case EncodingJP.Utf_8Bom
                    Return New System.Text.UTF8Encoding(True)
                Case EncodingJP.Utf_7
                    Return System.Text.Encoding.UTF7
                Case Else
                    Return New System.Text.UTF8Encoding(False)
            End Select
        End Function

        Private Shared Function Detect(ByVal bytes As Byte()) As EncodingJP
            ' Latin-1 turns each byte into the character of the same value, so the byte patterns
            ' can be looked for in a string.
            Dim s As String = System.Text.Encoding.GetEncoding(28591).GetString(bytes)
            If s.StartsWith(ChrW(&HEF) & ChrW(&HBB) & ChrW(&HBF), StringComparison.Ordinal) Then Return EncodingJP.Utf_8Bom
            If s.StartsWith(ChrW(&HFF) & ChrW(&HFE), StringComparison.Ordinal) Then Return EncodingJP.Utf_16LE
            If s.StartsWith(ChrW(&HFE) & ChrW(&HFF), StringComparison.Ordinal) Then Return EncodingJP.Utf_16BE
            For Each escape As String In {"$B", "$@", "(J", "(B"}
                If s.Contains(ChrW(27) & escape) Then Return EncodingJP.Jis
            Next
            If bytes.All(Function(b) b < &H80) Then Return EncodingJP.Ascii
            Try
                Call New System.Text.UTF8Encoding(False, True).GetString(bytes)
                Return EncodingJP.Utf_8NoBom
            Catch ex As ArgumentException
            End Try
            ' EUC-JP: pairs of bytes A1-FE, or 8E and a half-width katakana A1-DF. Shift_JIS text
            ' has lead bytes 81-9F that EUC-JP never uses.
            If System.Text.RegularExpressions.Regex.IsMatch(s, "^([\x00-\x7F]|[\xA1-\xFE][\xA1-\xFE]|\x8E[\xA1-\xDF])*$") Then Return EncodingJP.EucJp
            Return EncodingJP.SJis
        End Function

    End Class

End Namespace
