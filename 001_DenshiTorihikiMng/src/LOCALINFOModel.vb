''' <summary>
''' Plain data holder for one record of ten properties with no logic. SORTNO is the only Decimal and
''' starts at 0; every other field is a string that starts as String.Empty.
''' </summary>
Public Class LOCALINFOModel
    Public Property KEYCD As String = String.Empty
    Public Property KEYNAME As String = String.Empty
    Public Property BIKO As String = String.Empty
    Public Property SORTNO As Decimal = 0
    Public Property ADDKAFLG As String = String.Empty
    Public Property UPDKAFLG As String = String.Empty
    Public Property DELKAFLG As String = String.Empty
    Public Property UPDID As String = String.Empty
    Public Property UPDDT As String = String.Empty
    Public Property UPDTIME As String = String.Empty

End Class
