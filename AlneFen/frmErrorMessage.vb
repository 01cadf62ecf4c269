' Displays an exception: setting ErrorMessage fills the message and stack-trace boxes, and the
' buttons copy that text to the clipboard, mail it through OutlookSendMail, or save it with
' DatabaseHelper.AddError. Every button reads the text boxes, not the stored exception.
Imports AlneFen.JalnoRo.Functions

Public Class frmErrorMessage

    Private _ErrorMessage As Exception
    Public Property ErrorMessage() As Exception
        Get
            Return _ErrorMessage
        End Get
        Set(ByVal value As Exception)
            _ErrorMessage = value
            ' Bare LF breaks become CRLF so the multi-line text box shows them as separate lines.
            ErrorText.Text = _ErrorMessage.Message.Replace(vbLf, vbCrLf)
            SourceText.Text = _ErrorMessage.StackTrace
        End Set
    End Property

    Private Sub pb_copy_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles pb_copy.Click
        Try
            Dim txt As String = SourceText.Text
            ' The trace is appended after a blank line only when there is one, so an empty trace
            ' leaves just the message.
            If Not txt = "" Then
                txt = vbLf & vbLf & txt
            End If
            Clipboard.SetText("" & ErrorText.Text & txt)
        Catch ex As Exception
            Message(ex)
        End Try
    End Sub

    Private Sub pb_email_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles pb_email.Click
        Try
            Dim txt As String = SourceText.Text
            If Not txt = "" Then
                txt = vbLf & vbLf & txt
            End If
            OutlookSendMail(ErrorSupportEmail, "Error", ErrorText.Text & txt, Nothing)
        Catch ex As Exception
            Message(ex)
        End Try
    End Sub

    Private Sub frmErrorMessage_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        ' Errors here are skipped so the form still opens if these settings cannot be read.
        On Error Resume Next

        pb_email.Enabled = (ErrorSupportEmail <> "")
        pb_ok.Enabled = ErrorSave
    End Sub

    Private Sub pb_ok_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles pb_ok.Click
        Try
            Dim Result As Boolean = DatabaseHelper.AddError(ErrorText.Text, SourceText.Text)
            If Result Then
                MsgBox("Greška je spremljena", MsgBoxStyle.OkOnly)
            End If
        Catch ex As Exception
            Message(ex)
        End Try
    End Sub
End Class
