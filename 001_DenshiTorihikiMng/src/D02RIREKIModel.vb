''' <summary>
''' Plain data holder for one record: twenty-one auto-implemented properties with no logic. Strings
''' default to String.Empty and Decimals to 0.
''' </summary>
Public Class D02RIREKIModel

    Public Property D02SEQ As Decimal = 0
    Public Property D02DENSHISEQ As Decimal = 0
    Public Property D02RIYU As String = String.Empty
    ''' <summary>
    ''' From D02KBN through D02DELFLG, the names after the prefix, the types and the order match
    ''' D01KBN through D01DELFLG in D01DENSHIModel, so those values can be copied field by field.
    ''' </summary>
    Public Property D02KBN As String = String.Empty
    Public Property D02KIND As String = String.Empty
    Public Property D02FILENM As String = String.Empty
    Public Property D02TRDT As String = String.Empty
    Public Property D02TR As String = String.Empty
    Public Property D02KIN As Decimal = 0
    Public Property D02DENSHINM As String = String.Empty
    Public Property D02BIKO As String = String.Empty
    Public Property D02DELFLG As String = String.Empty
    ''' <summary>
    ''' These six fields are separate from D02UPDDT, D02UPDTM and D02UPDUSERID further down.
    ''' </summary>
    Public Property D02RADDDT As String = String.Empty
    Public Property D02RADDTM As String = String.Empty
    Public Property D02RADDUSERID As String = String.Empty
    Public Property D02RUPDDT As String = String.Empty
    Public Property D02RUPDTM As String = String.Empty
    Public Property D02RUPDUSERID As String = String.Empty
    Public Property D02UPDDT As String = String.Empty
    Public Property D02UPDTM As String = String.Empty
    Public Property D02UPDUSERID As String = String.Empty
End Class
