''' <summary>
''' Message dialog whose Title and MessageText setters copy values straight into the caption and
''' label, so they apply whenever set.
''' </summary>
Public Class frmMessage
    Private _Title As String = ""
    Public Property Title() As String
        Get
            Return _Title
        End Get
        Set(ByVal value As String)
            _Title = value
            Me.Text = _Title
        End Set
    End Property
    Private _MessageText As Object

    Public Property MessageText() As String
        Get
            Return CStr(_MessageText)
        End Get
        Set(ByVal value As String)
            _MessageText = value
            lblMessage.Text = CStr(_MessageText)
        End Set
    End Property


    Private Sub frmMessage_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        ' Any error while translating the close caption is ignored, leaving its designer text.
        On Error Resume Next
        pb_close.Text = Translate(30, "")
    End Sub
End Class
