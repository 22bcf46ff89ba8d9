Imports System.Text

''' <summary>
''' 共通関数（バイト数はShift_JISで数える）
''' </summary>
Public Class Utility

    ''' <summary>
    ''' One-byte characters count as 1 and full-width characters as 2, which is the unit for all the
    ''' B functions.
    ''' </summary>
    Private Shared ReadOnly SJis As Encoding = Encoding.GetEncoding("Shift_JIS")

    Public Shared ReadOnly Property ComputerName As String
        Get
            ' Returns Environment.MachineName, the NetBIOS name of this computer.
            Return Environment.MachineName
        End Get
    End Property

    Public Shared Function LenB(s As String) As Integer
        ' Appending "" makes Nothing count as 0 bytes; "aあ" is 3.
        Return SJis.GetByteCount(s & "")
    End Function

    ''' <summary>
    ''' 先頭からバイト数分（全角文字の途中で切れる場合はその文字を含めない）
    ''' </summary>
    Public Shared Function LeftB(s As String, n As Integer) As String
        ' Same as MidB starting at byte 1: LeftB("aあb", 2) is "a", because あ would need bytes 2
        ' and 3.
        Return MidB(s, 1, n)
    End Function

    Public Shared Function RightB(s As String, n As Integer) As String
        ' When n covers the whole string it is returned as is, with Nothing becoming "".
        If n >= LenB(s) Then Return s & ""
        ' 末尾から全角文字の途中で切れる場合はその文字を含めない
        Dim result As String = ""
        Dim count As Integer = 0
        ' Walks from the end and stops at the first character that does not fit: RightB("aあb", 2)
        ' gives "b", since あ would make 3 bytes.
        For i As Integer = (s & "").Length - 1 To 0 Step -1
            Dim b As Integer = SJis.GetByteCount(s(i))
            If count + b > n Then Exit For
            count += b
            result = s(i) & result
        Next
        Return result
    End Function

    ''' <summary>
    ''' start（1から）バイト目から len バイト分
    ''' </summary>
    Public Shared Function MidB(s As String, start As Integer, len As Integer) As String
        Dim result As New StringBuilder()
        Dim pos As Integer = 1
        For Each c As Char In (s & "")
            Dim b As Integer = SJis.GetByteCount(c)
            ' A character is kept only when all of its bytes lie inside start to start+len-1.
            ' MidB("aあb", 2, 1) is "", because あ takes bytes 2 and 3.
            If pos >= start AndAlso pos + b - 1 < start + len Then result.Append(c)
            pos += b
        Next
        Return result.ToString()
    End Function

    Public Shared Function IsNumericInt(s As String) As Boolean
        Dim v As Long
        ' NumberStyles.None accepts digits only, so signs, spaces, commas, decimal points, "" and
        ' values beyond Long all give False.
        Return Long.TryParse(s & "", Globalization.NumberStyles.None, Nothing, v)
    End Function

    ''' <summary>
    ''' yyyyMMdd、yyyy/MM/dd のどちらも日付として判定
    ''' </summary>
    Public Shared Function IsDate(s As String) As Boolean
        Dim d As DateTime
        ' Exact formats only: a month or day without a leading zero, or a time part, is rejected.
        Return DateTime.TryParseExact(s & "", {"yyyyMMdd", "yyyy/MM/dd"}, Globalization.CultureInfo.InvariantCulture,
                                      Globalization.DateTimeStyles.None, d)
    End Function

End Class
