Imports System.IO.Compression
Imports System.Xml
Imports System.IO
Imports System.Runtime.InteropServices
Imports System.Web.Services

Public Class Updater
    Private _DataServiceURL As String = ""

#Region "Variables"
    Private _ApplicationID As String = ""
    Private _ApplicationVersion As String = ""
    Private _LicenseID As String = ""

    ''' <summary>
    ''' Shared flag: Update sets it before the async download and spins until it is cleared by the
    ''' completion handler, by a cancel from the progress form, or by the error path.
    ''' </summary>
    Private Downloading As Boolean = False

    Private F As frmProgress = Nothing
    ''' <summary>
    ''' Set only after every file of a download has been written, so a non-null value after the wait
    ''' loop means the update succeeded; its text becomes the final progress message.
    ''' </summary>
    Private ResultNode As XmlNode = Nothing
#End Region

#Region "OnError"
    Public Event OnError(ByVal source As Object, ByVal e As System.EventArgs, ByVal ex As System.Exception)
    ''' <summary>
    ''' Errors reported this way are raised to subscribers instead of thrown, so callers of Update
    ''' and InitializeUpdateService must handle OnError to see failures.
    ''' </summary>
    Private Sub ThrowError(ByVal ex As Exception)
        RaiseEvent OnError(Me, New System.EventArgs, ex)
    End Sub
#End Region

#Region "Public Variables"
    Private _ApplicationImage As Drawing.Image
    Private _ApplicationName As String
    Private _ApplicationDescription As String
    Private _ApplicationManufacturer As String
    Private _ProgressWindowVisible As Boolean = True
    Private _InstalationPath As String = ""

    Private _UpdateSubfolder As String = ""
    Private _FilePrefix As String = ""

    Public Property ApplicationImage() As Drawing.Image
        Get
            Return _ApplicationImage
        End Get
        Set(ByVal Value As Drawing.Image)
            _ApplicationImage = Value
        End Set
    End Property

    Public Property ApplicationName() As String
        Get
            Return _ApplicationName
        End Get
        Set(ByVal Value As String)
            _ApplicationName = Value
        End Set
    End Property
    Public Property ApplicationDescription() As String
        Get
            Return _ApplicationDescription
        End Get
        Set(ByVal Value As String)
            _ApplicationDescription = Value
        End Set
    End Property
    Public Property ApplicationManufacturer() As String
        Get
            Return _ApplicationManufacturer
        End Get
        Set(ByVal Value As String)
            _ApplicationManufacturer = Value
        End Set
    End Property
    Public Property ConsoleVisible() As Boolean
        Get
            Return _ProgressWindowVisible
        End Get
        Set(ByVal Value As Boolean)
            _ProgressWindowVisible = Value
        End Set
    End Property
    Public Property InstalationPath() As String
        Get
            ' The result is the stored path, plus the subfolder when one is set, always ending in
            ' a backslash, so file names can be appended directly; for example "C:\App" with
            ' subfolder "Upd" gives "C:\App\Upd\".
            Dim tIP As String = _InstalationPath
            If UpdateSubfolder <> "" Then
                tIP = Path.Combine(tIP, UpdateSubfolder)
            End If
            If Right(tIP, 1) <> "\" Then tIP &= "\"
            Return tIP
        End Get
        Set(ByVal Value As String)
            _InstalationPath = Value
        End Set
    End Property
    Public Property UpdateSubfolder() As String
        Get
            Return _UpdateSubfolder
        End Get
        Set(ByVal Value As String)
            _UpdateSubfolder = Value
        End Set
    End Property
    Public Property FilePrefix() As String
        Get
            Return _FilePrefix
        End Get
        Set(ByVal Value As String)
            _FilePrefix = Value
        End Set
    End Property

    Public Property DataServiceURL() As String
        Get
            ' An empty stored value falls back to the built-in default endpoint, so clearing the
            ' property restores it.
            If (_DataServiceURL = "") Then
                Return "http://dataservice.example/dataservice.asmx"
            Else
                Return _DataServiceURL
            End If
        End Get
        Set(ByVal Value As String)
            _DataServiceURL = Value
        End Set
    End Property
#End Region

#Region "SetParameters"
    ''' <summary>
    ''' All three values are required: IsUpdateAvailable returns False without contacting the
    ''' service while any of them is empty, and InitializeUpdateService copies them into every
    ''' request header.
    ''' </summary>
    Public Sub SetParameters(ByVal ApplicationID As String, ByVal ApplicationVersion As String, ByVal LicenseID As String)
        _ApplicationID = ApplicationID
        _ApplicationVersion = ApplicationVersion
        _LicenseID = LicenseID
    End Sub
#End Region

#Region "UpdatetAvailable"
    Public Function IsUpdateAvailable(Optional ByRef Version As String = "", Optional ByRef DateFrom As String = "", Optional ByRef Description As String = "") As Boolean
        Try
            ' The empty-parameter checks run before any network call, so an unconfigured updater
            ' reports no update instead of failing.
            If _ApplicationID = "" Then Return False
            If _ApplicationVersion = "" Then Return False
            If _LicenseID = "" Then Return False

            ' Throws when the ping fails, which the Catch below rewraps so the caller gets an
            ' exception carrying only the message.
            CheckService()

            Dim tService As DataService.DataService = InitializeUpdateService()
            Dim tHasUpdate As Boolean = tService.HasUpdate()
            Dim tVersionNode As XmlNode = tService.GetUpdateVersionInfo()
            ' The ByRef outputs are assigned only when the service returns version info; otherwise
            ' they keep whatever the caller passed in.
            If Not tVersionNode Is Nothing Then
                If Not tVersionNode.SelectSingleNode("version") Is Nothing Then
                    Version = tVersionNode.SelectSingleNode("version").InnerText
                Else
                    Version = ""
                End If
                If Not tVersionNode.SelectSingleNode("date_from") Is Nothing Then
                    DateFrom = tVersionNode.SelectSingleNode("date_from").InnerText
                Else
                    DateFrom = ""
                End If
                If Not tVersionNode.SelectSingleNode("description") Is Nothing Then
                    Description = tVersionNode.SelectSingleNode("description").InnerText
                Else
                    Description = ""
                End If
            End If
            Return tHasUpdate
        Catch ex As Exception
            Throw New Exception(ex.Message)
        End Try
    End Function

    Private _UpdateError As Exception = Nothing
    ReadOnly Property UpdateError() As Exception
        Get
            Return _UpdateError
        End Get
    End Property
    ''' <summary>
    ''' Each call builds a new proxy whose header carries the license, application ID and version;
    ''' on failure the error is raised through OnError and Nothing is returned, so callers that
    ''' dereference the result will then fail themselves.
    ''' </summary>
    Public Function InitializeUpdateService() As DataService.DataService
        Try
            Dim tService As New DataService.DataService
            tService.Url = DataServiceURL
            Dim tHeader As New DataService.HeaderSettings
            tHeader.LicenceID = _LicenseID
            tHeader.ApplicationID = _ApplicationID
            tHeader.ApplicatonVersion = _ApplicationVersion
            tService.HeaderSettingsValue = tHeader
            Return tService
        Catch ex As Exception
            ThrowError(ex)
            Return Nothing
        End Try
    End Function

    Private Sub CheckService()
        Dim tService As DataService.DataService = InitializeUpdateService()
        ' Uses its own proxy, which is disposed only when the ping succeeds; the thrown exception
        ' is what stops IsUpdateAvailable.
        If (Not PingDataService(tService)) Then Throw New Exception("Data service is offline.")
        tService.Dispose()
    End Sub

    Friend Function PingDataService(ByVal Service As DataService.DataService) As Boolean
        Try
            ' Any exception from the call, such as a network error, is turned into False, so
            ' offline and refusing services look the same.
            Return Service.Ping()
        Catch ex As Exception
            Return False
        End Try
    End Function

#End Region

#Region "Update"
    Private Class FileClass
        Public Name As String = ""
        Public Content() As Byte
        Public Size As Integer = 0
        Public Extension As String = ""
        ''' <summary>
        ''' Size is taken as Long but stored in an Integer field, so values beyond the Integer range
        ''' fail at this assignment.
        ''' </summary>
        Public Sub New(ByVal Name As String, ByVal Content() As Byte, ByVal Size As Long, ByVal Extension As String)
            Me.Name = Name
            Me.Content = Content
            Me.Size = Size
            Me.Extension = Extension
        End Sub
    End Class

    Public Class SubscriptionInfo
        Public IsSubscripted As Boolean = False
        Public SubscriptionDate As Date
        ''' <summary>
        ''' Returns -1 both when not subscribed and when the date was never set (the default Date
        ''' has year 1); otherwise the signed day count from today, e.g. a date ten days ahead gives
        ''' 10 and one three days past gives -3.
        ''' </summary>
        ReadOnly Property SubscriptionEndsInDays() As Integer
            Get
                If IsSubscripted Then
                    If SubscriptionDate.Year = 1 Then Return -1
                    Return DateDiff(DateInterval.Day, Now.Date, SubscriptionDate)
                Else
                    Return -1
                End If
            End Get
        End Property
    End Class

    Public Sub Update()
        Try
            _UpdateError = Nothing
            ResultNode = Nothing

            ' Checks the raw field, not the property, because the property always returns at least
            ' a backslash.
            If _InstalationPath = "" Then Throw New Exception("Unknown instalation path")

            Dim tService As DataService.DataService = InitializeUpdateService()
            F = New frmProgress
            AddHandler F.CancelUpdate, AddressOf CancelUpdate
            F.ApplicationImage.Image = _ApplicationImage
            F.ApplicationName.Text = _ApplicationName
            F.ApplicationDescription.Text = _ApplicationDescription
            F.Show()
            F.Refresh()

            ' The total size is shown in the progress label; the "#,##" format renders 1234567 as
            ' "1,234,567".
            Dim tSize As Integer = tService.GetUpdateSize(True)
            F.lblProgress.Text = "Total bytes: " & Format(tSize, "#,##")
            F.Refresh()

            Downloading = True
            ' The handler must be attached before the async call starts so the completion is not
            ' missed.
            AddHandler tService.GetUpdateContentCompleted, AddressOf GetUpdateContentCompleted

            tService.GetUpdateContentAsync(True)
            ' Pumping Windows messages keeps the progress form responsive and lets the completion
            ' and cancel events run on this thread, which is what eventually clears the flag.
            Do Until Downloading = False
                System.Windows.Forms.Application.DoEvents()
            Loop
            ' ResultNode stays Nothing after a failure or cancel, so only a successful update
            ' overwrites the progress label here.
            If Not ResultNode Is Nothing Then
                ProgressText(ResultNode.InnerText)
            End If
            F.Close()
            F.Dispose()
        Catch ex As Exception
            If Not F Is Nothing Then
                F.Close()
                F.Dispose()
            End If
            ' Clearing the flag makes a completion that arrives later skip writing files.
            Downloading = False
            ThrowError(ex)
        End Try
    End Sub
    Private Sub ProgressText(ByVal PText As String)
        If F Is Nothing Then Exit Sub
        F.lblProgress.Text = PText
        F.Refresh()
    End Sub

    Private Sub GetUpdateContentCompleted(ByVal sender As Object, ByVal e As DataService.GetUpdateContentCompletedEventArgs)
        ' The error is recorded first so UpdateError reflects the last attempt even when nothing
        ' is written.
        _UpdateError = e.Error
        If Not e.Error Is Nothing Then
            ProgressText("Update unsuccessful.")
            Downloading = False
            Exit Sub
        End If
        ' A cancel clears the flag before completion, so a late result is discarded without
        ' touching any file.
        If Downloading Then
            Dim tResultNode As Xml.XmlNode = e.Result
            If tResultNode Is Nothing Then
                ProgressText("Update unsuccessful.")
                Downloading = False
                Exit Sub
            End If
            Dim tFileNode As Xml.XmlNode = Nothing
            Dim tBuffer() As Byte = Nothing
            Dim tName As String = ""
            Dim tTempSize As String = ""
            Dim tExtension As String = ""
            Dim tSize As Long = 0
            Dim tFiles As New Collection

            ' Each "file" element must carry name, size and extension attributes; its first child
            ' holds the file content as Base64 of GZip data, decoded and decompressed here before
            ' the size is checked.
            For Each N As Xml.XmlNode In tResultNode.SelectNodes("file")
                tName = N.Attributes("name").InnerText
                tTempSize = N.Attributes("size").InnerText
                tExtension = N.Attributes("extension").InnerText
                tFileNode = N.FirstChild
                tBuffer = DecompressBytes(Convert.FromBase64String(tFileNode.InnerText))
                ' A missing or non-numeric size becomes 0 rather than failing the whole update.
                If tTempSize = "" Then tTempSize = "0"
                If Not IsNumeric(tTempSize) Then tTempSize = "0"
                tSize = CInt(tTempSize)

                ' Entries whose resolved path leaves the installation folder are skipped with a
                ' message while the remaining files are still processed.
                If GetTargetPath(tName) Is Nothing Then
                    MsgBox("File " & tName & " cannot be written outside the instalation path.")
                    Continue For
                End If

                tFiles.Add(New Updater.FileClass(tName, tBuffer, tSize, tExtension))
            Next

            If Not System.IO.Directory.Exists(InstalationPath) Then System.IO.Directory.CreateDirectory(InstalationPath)

            Dim tUFAR As UserFileAccessRights = Nothing
            ' Write rights on every existing target are checked before any write, so a rights
            ' problem aborts the update with no file changed.
            For Each tFile As FileClass In tFiles
                If System.IO.File.Exists(InstalationPath & FilePrefix & tFile.Name) Then
                    tUFAR = New UserFileAccessRights(InstalationPath & FilePrefix & tFile.Name)
                    If Not tUFAR.canWrite Then
                        MsgBox("File " & tFile.Name & " cannot be overwriten. Current user does not have rights.")
                        _UpdateError = New UnauthorizedAccessException("File " & tFile.Name & " cannot be overwriten. Current user does not have rights.")
                        Downloading = False
                        Exit Sub
                    End If
                End If
            Next

            Try
                ' Files are written in order; if one fails, those already written stay replaced
                ' and the rest are not written.
                For Each tFile As FileClass In tFiles
                    System.IO.File.WriteAllBytes(InstalationPath & FilePrefix & tFile.Name, tFile.Content)
                Next
            Catch ex As Exception
                MsgBox(ex.Message)
                _UpdateError = ex
                Downloading = False
                Exit Sub
            End Try

            ' Assigned only after all writes succeed, which is how Update tells success from
            ' failure.
            ResultNode = tResultNode
            Downloading = False
        End If
    End Sub

    Private Sub CancelUpdate(ByVal sender As Object, ByVal e As System.EventArgs)
        ' Only clears the flag: this ends the wait loop in Update and makes the completion handler
        ' ignore its result; the request itself is not stopped.
        Downloading = False
    End Sub

    Private Function GetTargetPath(ByVal Name As String) As String
        Try
            ' Both paths are fully resolved so ".." segments are collapsed before comparing; with
            ' base "C:\App\" the name "..\x.dll" resolves to "C:\x.dll", which fails the prefix
            ' test.
            Dim tBase As String = Path.GetFullPath(InstalationPath)
            Dim tTarget As String = Path.GetFullPath(InstalationPath & FilePrefix & Name)
            If Not tTarget.StartsWith(tBase, StringComparison.OrdinalIgnoreCase) Then Return Nothing
            ' Rejects a target equal to the base, as with an empty name and empty prefix, which
            ' would point at the folder itself.
            If tTarget.Length <= tBase.Length Then Return Nothing
            Return tTarget
        Catch ex As Exception
            ' Names that GetFullPath cannot resolve, such as ones with invalid characters, are
            ' rejected the same way as paths outside the folder.
            Return Nothing
        End Try
    End Function

#End Region

#Region "Helpers"
    Function DecompressBytes(ByVal CompressedBytes() As Byte) As Byte()
        Dim zipStream As GZipStream = Nothing
        Dim tMemoryStream As MemoryStream
        tMemoryStream = New MemoryStream(CompressedBytes)
        ' Create a GZIP stream with decompression mode. 
        ' ... Then create a buffer and write into while reading from the GZIP stream.
        zipStream = New GZipStream(tMemoryStream, CompressionMode.Decompress)

        Dim tCount As Integer = 0
        Dim tBufferLength As Integer = 0
        Dim tSize As Integer = 0
        Dim tBuffer() As Byte
        ReDim tBuffer(4096)

        ' First pass only counts decompressed bytes, reading up to 100 at a time into a scratch
        ' buffer, so the exact output length is known before allocating.
        While True
            tCount = zipStream.Read(tBuffer, 0, 100)
            If tCount = 0 Then
                Exit While
            End If
            tBufferLength += tCount
            tSize += tCount
        End While

        zipStream.Close()
        tMemoryStream.Close()

        ' GZipStream cannot rewind, so the data is decompressed a second time from a fresh stream
        ' to fill an array of the counted size.
        tMemoryStream = New MemoryStream(CompressedBytes)
        zipStream = New GZipStream(tMemoryStream, CompressionMode.Decompress)

        Dim tDecompressedBytes() As Byte
        ' With a count of 0 this yields an empty array, so empty content is written as a
        ' zero-length file.
        ReDim tDecompressedBytes(0 To tSize - 1)
        Dim tOffset As Integer = 0
        ' Read may return fewer bytes than asked, so the loop keeps advancing the offset until the
        ' counted size is filled or the stream ends.
        Do While tOffset < tSize
            tCount = zipStream.Read(tDecompressedBytes, tOffset, tSize - tOffset)
            If tCount = 0 Then Exit Do
            tOffset += tCount
        Loop

        Return tDecompressedBytes
    End Function

#End Region

#Region "GetSubscriptionInfo"
    Public Function GetSubscriptionInfo() As SubscriptionInfo
        Dim tService As DataService.DataService = InitializeUpdateService()

        Dim tNODE As XmlNode = tService.GetSubscriptionInfo()
        Dim tSI As New SubscriptionInfo
        Dim tDATA As XmlNode = Nothing
        tSI.IsSubscripted = False
        ' Nothing here is the default Date with year 1, which SubscriptionEndsInDays treats as no
        ' date.
        tSI.SubscriptionDate = Nothing

        If tNODE Is Nothing Then Return (tSI)

        tDATA = tNODE.SelectSingleNode("subscripted")
        If tDATA Is Nothing Then Return (tSI)
        ' Only "yes" in any letter case counts as subscribed; any other text means not subscribed.
        Select Case tDATA.InnerText.ToUpper
            Case "YES"
                tSI.IsSubscripted = True
            Case Else
                tSI.IsSubscripted = False
        End Select

        tDATA = tNODE.SelectSingleNode("date")
        ' A missing or empty date returns the subscription flag with the date left unset, so the
        ' remaining days read as -1.
        If tDATA Is Nothing Then Return (tSI)

        If tDATA.InnerText = "" Then Return (tSI)

        ' DateValue parses using the current culture, so the service's date text must be in a form
        ' that culture accepts or this call throws to the caller.
        tSI.SubscriptionDate = DateValue(tDATA.InnerText)

        Return (tSI)
    End Function
#End Region
End Class
