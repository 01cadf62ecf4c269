' STAND-IN for Microsoft Outlook's automation object (Outlook.Application), which cannot be had here. CreateObject
' finds this class by its ProgId. It keeps the members the program calls; Display writes the composed mail
' (recipient, subject, body and attachments) to the file MailFile instead of opening a mail window.
Imports System.IO
Imports System.Runtime.InteropServices

Namespace Outlook

    <ProgId("Outlook.Application")>
    Public Class Application
        ''' <summary>Where Display writes the composed mail: outlook-mail.txt in the temporary folder.</summary>
        Public Shared ReadOnly Property MailFile As String = Path.Combine(Path.GetTempPath(), "outlook-mail.txt")

        Public Function GetNamespace(ByVal type As String) As [NameSpace]
            Return New [NameSpace]
        End Function

        Public Function CreateItem(ByVal itemType As Integer) As MailItem
            Return New MailItem
        End Function
    End Class

    Public Class [NameSpace]
        Public Function GetDefaultFolder(ByVal folderType As Integer) As Object
            Return folderType
        End Function
    End Class

    Public Class MailItem
        Public ReadOnly Property Recipients As New List(Of String)
        Public ReadOnly Property Attachments As New List(Of String)
        Public Property Subject As String = ""
        Public Property Body As String = ""
        Public Property Importance As Integer

        Public Sub Display()
            File.WriteAllLines(Application.MailFile, {"To: " & String.Join("; ", Recipients), "Subject: " & Subject,
                               "Attachments: " & String.Join("; ", Attachments), "", Body})
        End Sub
    End Class

End Namespace
