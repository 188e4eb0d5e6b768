''' <summary>
''' Shows a caller-supplied message and title in a dialog: callers set Message and caption, Load
''' copies them into the details box and title bar, and OK closes it.
''' </summary>
Public Class frmMessageDisplay
    Private _strMessage As String
    Private _strCaption As String

    Public Property Message() As String
        Get
            Return _strMessage
        End Get
        Set(ByVal Value As String)
            _strMessage = Value
        End Set
    End Property
    Public Property caption() As String
        Get
            Return _strCaption
        End Get
        Set(ByVal Value As String)
            _strCaption = Value
        End Set
    End Property

    ''' <summary>
    ''' Values are copied only here, so set the properties before showing the form; later changes
    ''' won't appear.
    ''' </summary>
    Private Sub frmMessageDisplay_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Try
            txtDetails.Text = _strMessage
            Me.Text = _strCaption
            btnOk.Focus()
        Catch ex As Exception
            ' A setup failure shows in a message box instead of propagating to the caller.
            DevExpress.XtraEditors.XtraMessageBox.Show(ex.Message)
        End Try
    End Sub

    Private Sub btnOk_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnOk.Click
        Me.Close()
    End Sub
End Class
