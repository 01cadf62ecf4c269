''' <summary>
''' Opens a new Outlook mail message through COM late binding and shows it to the user instead of
''' sending it. OutlookSendMail creates the Outlook.Application object, gets the MAPI namespace and
''' its default Inbox folder, then creates an item of type MAILITEM. A recipient is added only when
''' SendTo is not empty. Subject, body and normal importance are set, and each path in Attachments
''' is attached when the array is not Nothing. Display leaves the message open, so the user decides
''' whether to send it.
''' </summary>
Public Module MailHelper

  Public Const olFolderCalendar As Integer = 9
  Public Const olFolderContacts As Integer = 10
  Public Const olFolderDeletedItems As Integer = 3
  Public Const olFolderDrafts As Integer = 16
  Public Const olFolderInbox As Integer = 6
  Public Const olFolderJournal As Integer = 11
  Public Const olFolderNotes As Integer = 12
  Public Const olFolderOutbox As Integer = 4
  Public Const olFolderSentMail As Integer = 5
  Public Const olPublicFoldersAllPublicFolders As Integer = 18
  Public Const olFolderTasks As Integer = 13
  Public Const olfFolderConflicts As Integer = 19
  Public Const olFolderSyncIssues As Integer = 20
  Public Const olFolderLocalFailures As Integer = 21
  Public Const olFolderServerFailures As Integer = 22
  Public Const olFolderJunk As Integer = 23
  Public Const olAppointmentItem As Integer = 1
  Public Const olTaskItem As Integer = 3

  Public Const MAILITEM As Integer = 0
  Public Const IMPORTANCELOW As Integer = 0
  Public Const IMPORTANCENORMAL As Integer = 1
  Public Const IMPORTANCEHIGH As Integer = 2

  Friend Sub OutlookSendMail(ByVal SendTo As String, ByVal Subject As String, ByVal Body As String, ByVal Attachments() As String)
    Dim myOlApp = CreateObject("Outlook.Application")
    Dim myNameSpace = myOlApp.GetNamespace("MAPI")
    Dim myInbox = myNameSpace.GetDefaultFolder(olFolderInbox)
    Dim myItems = myOlApp.CreateItem(MAILITEM)

    With myItems
      If SendTo <> "" Then .Recipients.Add(SendTo)
      .Subject = Subject
      .Body = Body
      .Importance = IMPORTANCENORMAL
      Dim str As String
      If Attachments IsNot Nothing Then
        For Each str In Attachments
          .Attachments.Add(str)
        Next
      End If
      .Display()
    End With
  End Sub

End Module
