''' <summary>
''' 数値入力（GcNumber）
''' </summary>
Public Class GcNumberEx
    Inherits GrapeCity.Win.Editors.GcNumber

    ''' <summary>
    ''' Passes the optional designer container to the GcNumber base constructor.
    ''' </summary>
    Public Sub New(Optional container As System.ComponentModel.IContainer = Nothing)
        MyBase.New(container)
    End Sub

End Class
