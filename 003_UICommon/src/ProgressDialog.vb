''' <summary>
''' 処理中ダイアログ（モードレス）
''' </summary>
Public Class ProgressDialog
    Inherits Form

    Private WithEvents btnCancel As New Button
    Private lblMessage As New Label
    Private pgbBar As New ProgressBar
    ''' <summary>
    ''' Only the cancel button's handler sets this, and nothing in this file clears it. Callers poll
    ''' Canceled between work steps to notice a cancel request.
    ''' </summary>
    Private _canceled As Boolean

    Public Sub New()
        Me.FormBorderStyle = FormBorderStyle.FixedDialog
        ' There are no title-bar buttons. Canceling goes through the cancel button, which stays
        ' hidden until CancelVisible is set.
        Me.ControlBox = False
        Me.ShowInTaskbar = False
        Me.StartPosition = FormStartPosition.CenterParent
        Me.ClientSize = New Size(360, 130)
        lblMessage.SetBounds(12, 12, 336, 48)
        lblMessage.TextAlign = ContentAlignment.MiddleCenter
        pgbBar.SetBounds(12, 64, 336, 20)
        btnCancel.SetBounds(260, 94, 88, 26)
        btnCancel.Text = "キャンセル"
        btnCancel.Visible = False
        Me.Controls.AddRange({lblMessage, pgbBar, btnCancel})
    End Sub

    Public Property Message As String
        Get
            Return lblMessage.Text
        End Get
        Set(value As String)
            lblMessage.Text = value
            ' The label repaints at once, so new text appears even while the caller's long work
            ' keeps the message loop from painting.
            Redraw()
        End Set
    End Property

    Public Property Title As String
        Get
            Return Me.Text
        End Get
        Set(value As String)
            Me.Text = value
        End Set
    End Property

    Public Property CancelMessage As String

    Public Property BarVisible As Boolean
        Get
            Return pgbBar.Visible
        End Get
        Set(value As Boolean)
            pgbBar.Visible = value
        End Set
    End Property

    Public Property CancelVisible As Boolean
        Get
            Return btnCancel.Visible
        End Get
        Set(value As Boolean)
            btnCancel.Visible = value
        End Set
    End Property

    Public Property Minimum As Integer
        Get
            Return pgbBar.Minimum
        End Get
        Set(value As Integer)
            pgbBar.Minimum = value
        End Set
    End Property

    Public Property Maximum As Integer
        Get
            Return pgbBar.Maximum
        End Get
        Set(value As Integer)
            pgbBar.Maximum = value
        End Set
    End Property

    Public Property Value As Integer
        Get
            Return pgbBar.Value
        End Get
        Set(value As Integer)
            ' ProgressBar throws ArgumentOutOfRangeException outside Minimum..Maximum, which
            ' default to 0..100. Set Maximum first, for example to 500 before setting Value to
            ' 250.
            pgbBar.Value = value
            Redraw()
        End Set
    End Property

    ''' <summary>キャンセルボタンが押されたか</summary>
    Public ReadOnly Property Canceled As Boolean
        Get
            Return _canceled
        End Get
    End Property

    ' 呼出し元が処理中でも表示されるように、表示直後に描画する
    Public Shadows Sub Show(owner As IWin32Window)
        ' Show is Shadows, not Overrides, so a call through a variable typed as Form runs
        ' Form.Show and skips this refresh.
        MyBase.Show(owner)
        Me.Refresh()
    End Sub

    Private Sub Redraw()
        ' Before the first Show there is nothing to paint. Show does its own refresh once the
        ' dialog appears.
        If Me.Visible Then Me.Refresh()
    End Sub

    Private Sub btnCancel_Click(sender As Object, e As EventArgs) Handles btnCancel.Click
        _canceled = True
        ' Disabling the button stops repeated clicks. The message switches to CancelMessage, and
        ' the Message setter repaints it immediately. An unset CancelMessage leaves the label
        ' blank.
        btnCancel.Enabled = False
        Me.Message = CancelMessage
    End Sub

End Class
