''' <summary>
''' 日付入力（GcDate）
''' </summary>
Public Class GcDateEx
    Inherits GrapeCity.Win.Editors.GcDate

    Public Sub New(Optional container As System.ComponentModel.IContainer = Nothing)
        MyBase.New(container)
    End Sub

    ''' <summary>年月日の種類（デザイナの設定値）</summary>
    Public Property YMD As YMDType

    ''' <summary>Value の日付（値なしは Date.MinValue）</summary>
    Public ReadOnly Property Value2 As Date
        Get
            Return Value.GetValueOrDefault()
        End Get
    End Property

End Class

''' <summary>
''' GcDateEx の年月日の種類
''' </summary>
Public Enum YMDType
    None
End Enum
