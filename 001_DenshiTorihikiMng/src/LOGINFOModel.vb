''' <summary>
''' Plain data holder for one record. LOGKEY is the only Decimal and starts at 0; the six string
''' fields start as String.Empty.
''' </summary>
Public Class LOGINFOModel

    Public Property LOGKEY As Decimal = 0
    Public Property SOSAKEY As String = String.Empty
    Public Property SOSANAIYO As String = String.Empty
    Public Property PCNAME As String = String.Empty
    Public Property UPDID As String = String.Empty
    Public Property UPDDT As String = String.Empty
    Public Property UPDTIME As String = String.Empty
End Class
