''' <summary>
''' テキストボックス（GcTextBox）
''' </summary>
Public Class GcTextBoxEx
    Inherits GrapeCity.Win.Editors.GcTextBox

    ''' <summary>
    ''' Passes the optional designer container to the GcTextBox base constructor.
    ''' </summary>
    Public Sub New(Optional container As System.ComponentModel.IContainer = Nothing)
        MyBase.New(container)
    End Sub

End Class
