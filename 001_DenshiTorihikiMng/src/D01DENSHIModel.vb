''' <summary>
''' Plain data holder for one record: sixteen auto-implemented properties with no logic. Each string
''' starts as String.Empty and each Decimal as 0, so a new instance returns no Nothing until a
''' caller assigns one.
''' </summary>
Public Class D01DENSHIModel
    Public Property D01SEQ As Decimal = 0
    Public Property D01KBN As String = String.Empty
    Public Property D01KIND As String = String.Empty
    Public Property D01FILENM As String = String.Empty
    Public Property D01TRDT As String = String.Empty
    Public Property D01TR As String = String.Empty
    ''' <summary>
    ''' D01SEQ and D01KIN are the only Decimal fields; every other field is a string.
    ''' </summary>
    Public Property D01KIN As Decimal = 0
    Public Property D01DENSHINM As String = String.Empty
    Public Property D01BIKO As String = String.Empty
    Public Property D01DELFLG As String = String.Empty
    Public Property D01ADDDT As String = String.Empty
    Public Property D01ADDTM As String = String.Empty
    Public Property D01ADDUSERID As String = String.Empty
    Public Property D01UPDDT As String = String.Empty
    Public Property D01UPDTM As String = String.Empty
    Public Property D01UPDUSERID As String = String.Empty

End Class
