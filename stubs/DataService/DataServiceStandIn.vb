' STAND-IN for the vendor's data service (a SOAP 1.1 web service that cannot be had): a small HTTP server on
' 127.0.0.1 that answers every operation of the client in DataService/Reference.vb, in the namespace
' http://www.jalnoro.hr/, from the data files in its data folder:
'   interest.xml       countries, their interest-rate tables and the rates
'   subscriptions.xml  subscriptions by licence ID
'   update/version.xml the offered update (version, date_from, description); update/files/* are its files
' Start: DataServiceStandIn.exe <port> [data folder]; the client's URL is then http://127.0.0.1:<port>/DataService.asmx
Imports System.Globalization
Imports System.IO
Imports System.Net
Imports System.Text
Imports System.Xml

Public Class DataServiceStandIn
    Private Const Ns As String = "http://www.jalnoro.hr/"
    Private Const SoapNs As String = "http://schemas.xmlsoap.org/soap/envelope/"

    Private ReadOnly Listener As New HttpListener
    Private ReadOnly DataFolder As String

    Public Sub New(ByVal port As Integer, ByVal dataFolder As String)
        Me.DataFolder = dataFolder
        Listener.Prefixes.Add("http://127.0.0.1:" & port & "/")
    End Sub

    Public Shared Sub Main(ByVal args() As String)
        Dim folder = If(args.Length > 1, args(1), Path.Combine(AppDomain.CurrentDomain.BaseDirectory, "data"))
        Dim server As New DataServiceStandIn(CInt(args(0)), folder)
        server.Start()
        Console.WriteLine("Data service stand-in on http://127.0.0.1:" & args(0) & "/DataService.asmx")
        Threading.Thread.Sleep(Threading.Timeout.Infinite)
    End Sub

    Public Sub Start()
        Listener.Start()
        Dim t As New Threading.Thread(AddressOf Serve) With {.IsBackground = True}
        t.Start()
    End Sub

    Public Sub [Stop]()
        Listener.Close()
    End Sub

    Private Sub Serve()
        Do While Listener.IsListening
            Dim ctx As HttpListenerContext
            Try
                ctx = Listener.GetContext()
            Catch ex As Exception
                Return
            End Try
            Try
                Dim request As New XmlDocument
                request.Load(ctx.Request.InputStream)
                Dim reply = Answer(request)
                Write(ctx, 200, reply)
            Catch ex As Exception
                Write(ctx, 500, "<soap:Fault><faultcode>soap:Server</faultcode><faultstring>" & Global.System.Security.SecurityElement.Escape(ex.Message) & "</faultstring></soap:Fault>")
            End Try
        Loop
    End Sub

    Private Shared Sub Write(ByVal ctx As HttpListenerContext, ByVal status As Integer, ByVal body As String)
        Dim xml = "<?xml version=""1.0"" encoding=""utf-8""?><soap:Envelope xmlns:soap=""" & SoapNs & """ xmlns:xsi=""http://www.w3.org/2001/XMLSchema-instance"" xmlns:xsd=""http://www.w3.org/2001/XMLSchema""><soap:Body>" & body & "</soap:Body></soap:Envelope>"
        Dim bytes = Encoding.UTF8.GetBytes(xml)
        ctx.Response.StatusCode = status
        ctx.Response.ContentType = "text/xml; charset=utf-8"
        ctx.Response.ContentLength64 = bytes.Length
        ctx.Response.OutputStream.Write(bytes, 0, bytes.Length)
        ctx.Response.Close()
    End Sub

    ''' <summary>The response element of the operation the request's body names.</summary>
    Private Function Answer(ByVal request As XmlDocument) As String
        Dim m As New XmlNamespaceManager(request.NameTable)
        m.AddNamespace("s", SoapNs)
        m.AddNamespace("j", Ns)
        Dim op = CType(request.SelectSingleNode("/s:Envelope/s:Body/*", m), XmlElement)
        Dim header = request.SelectSingleNode("/s:Envelope/s:Header/j:HeaderSettings", m)
        Dim hv = Function(name As String) If(header?.SelectSingleNode("j:" & name, m)?.InnerText, "")
        Dim arg = Function(name As String) If(op.SelectSingleNode("j:" & name, m)?.InnerText, "")

        Dim result As String
        Select Case op.LocalName
            Case "Ping" : result = "true"
            Case "Interest_GetCountryList" : result = Table(CountryList())
            Case "Interest_GetCountryInterestList" : result = Table(CountryInterestList())
            Case "Interest_GetInterestList" : result = Table(InterestList(arg("HeadGuid")))
            Case "Interest_GetUpdateList" : result = Table(UpdateList())
            Case "HasUpdate" : result = Bool(HasUpdate(hv("ApplicatonVersion")))
            Case "GetUpdateVersionInfo" : result = VersionInfo()
            Case "GetUpdateSize" : result = UpdateFiles().Sum(Function(f) f.Length).ToString(CultureInfo.InvariantCulture)
            Case "GetUpdateContent" : result = UpdateContent()
            Case "IsSubscripted" : result = Bool(SubscriptionDate(hv("LicenceID")) <> "")
            Case "GetSubscriptionInfo"
                Dim d = SubscriptionDate(hv("LicenceID"))
                result = "<subscription xmlns=""""><subscripted>" & If(d <> "", "YES", "NO") & "</subscripted><date>" & d & "</date></subscription>"
            Case Else
                Throw New InvalidOperationException("Unknown operation " & op.LocalName)
        End Select
        Return "<" & op.LocalName & "Response xmlns=""" & Ns & """><" & op.LocalName & "Result>" & result & "</" & op.LocalName & "Result></" & op.LocalName & "Response>"
    End Function

    Private Shared Function Bool(ByVal b As Boolean) As String
        Return If(b, "true", "false")
    End Function

    ''' <summary>A DataTable as an ASMX service writes it: its schema followed by a diffgram.</summary>
    Private Shared Function Table(ByVal tb As DataTable) As String
        tb.AcceptChanges()
        Dim doc As New XmlDocument
        Using w = doc.CreateNavigator().AppendChild()
            w.WriteStartElement("table", Ns)
            CType(tb, Serialization.IXmlSerializable).WriteXml(w)
            w.WriteEndElement()
        End Using
        Return doc.DocumentElement.InnerXml
    End Function

    Private Function Data(ByVal file As String) As XmlDocument
        Dim d As New XmlDocument
        d.Load(Path.Combine(DataFolder, file))
        Return d
    End Function

    Private Function CountryList() As DataTable
        Dim tb As New DataTable("countries")
        tb.Columns.Add("d_guid")
        tb.Columns.Add("d_naziv")
        tb.Columns.Add("d_oznaka")
        For Each c As XmlElement In Data("interest.xml").SelectNodes("/data/country")
            tb.Rows.Add(c.GetAttribute("guid"), c.GetAttribute("name"), c.GetAttribute("code"))
        Next
        Return tb
    End Function

    Private Function CountryInterestList() As DataTable
        Dim tb As New DataTable("lists")
        For Each col In {"g_guid", "g_naziv", "d_guid", "d_naziv"}
            tb.Columns.Add(col)
        Next
        For Each l As XmlElement In Data("interest.xml").SelectNodes("/data/country/list")
            Dim c = CType(l.ParentNode, XmlElement)
            tb.Rows.Add(l.GetAttribute("guid"), l.GetAttribute("name"), c.GetAttribute("guid"), c.GetAttribute("name"))
        Next
        Return tb
    End Function

    Private Function InterestList(ByVal headGuid As String) As DataTable
        Dim tb As New DataTable("rates")
        tb.Columns.Add("s_datum", GetType(Date))
        tb.Columns.Add("s_stopa", GetType(Decimal))
        tb.Columns.Add("s_oznaka")
        tb.Columns.Add("s_tip")
        tb.Columns.Add("s_pripis", GetType(Boolean))
        tb.Columns.Add("s_guid")
        For Each l As XmlElement In Data("interest.xml").SelectNodes("/data/country/list")
            If Not String.Equals(l.GetAttribute("guid"), headGuid, StringComparison.OrdinalIgnoreCase) Then Continue For
            For Each r As XmlElement In l.SelectNodes("rate")
                tb.Rows.Add(Date.Parse(r.GetAttribute("date"), CultureInfo.InvariantCulture), Decimal.Parse(r.GetAttribute("rate"), CultureInfo.InvariantCulture),
                            r.GetAttribute("period"), r.GetAttribute("type"), r.GetAttribute("pripis") = "1", r.GetAttribute("guid"))
            Next
        Next
        Return tb
    End Function

    ''' <summary>Every rate table with the date of its last change.</summary>
    Private Function UpdateList() As DataTable
        Dim tb As New DataTable("updates")
        tb.Columns.Add("g_guid")
        tb.Columns.Add("g_naziv")
        tb.Columns.Add("g_promjena", GetType(Date))
        For Each l As XmlElement In Data("interest.xml").SelectNodes("/data/country/list")
            tb.Rows.Add(l.GetAttribute("guid"), l.GetAttribute("name"), Date.Parse(l.GetAttribute("changed"), CultureInfo.InvariantCulture))
        Next
        Return tb
    End Function

    Private ReadOnly Property UpdateFolder As String
        Get
            Return Path.Combine(DataFolder, "update")
        End Get
    End Property

    Private Function HasUpdate(ByVal callerVersion As String) As Boolean
        Dim offered As Version = Nothing, caller As Version = Nothing
        If Not File.Exists(Path.Combine(UpdateFolder, "version.xml")) Then Return False
        If Not Version.TryParse(Data("update/version.xml").SelectSingleNode("/update/version").InnerText, offered) Then Return False
        If Not Version.TryParse(callerVersion, caller) Then Return False
        Return offered > caller
    End Function

    Private Function VersionInfo() As String
        If Not File.Exists(Path.Combine(UpdateFolder, "version.xml")) Then Return ""
        Return "<update xmlns="""">" & Data("update/version.xml").DocumentElement.InnerXml & "</update>"
    End Function

    Private Function UpdateFiles() As FileInfo()
        Dim dir As New DirectoryInfo(Path.Combine(UpdateFolder, "files"))
        If Not dir.Exists Then Return New FileInfo() {}
        Return dir.GetFiles()
    End Function

    ''' <summary>The update's files, each gzip-compressed and base64-encoded.</summary>
    Private Function UpdateContent() As String
        Dim sb As New StringBuilder("<files xmlns="""">")
        For Each f In UpdateFiles()
            Dim packed As New MemoryStream
            Using z As New Compression.GZipStream(packed, Compression.CompressionMode.Compress, True)
                Dim bytes = File.ReadAllBytes(f.FullName)
                z.Write(bytes, 0, bytes.Length)
            End Using
            sb.AppendFormat("<file name=""{0}"" size=""{1}"" extension=""{2}""><content>{3}</content></file>",
                            Global.System.Security.SecurityElement.Escape(f.Name), f.Length, f.Extension.TrimStart("."c), Convert.ToBase64String(packed.ToArray))
        Next
        Return sb.Append("</files>").ToString
    End Function

    ''' <summary>The date a licence's subscription runs to, or "" when it has none.</summary>
    Private Function SubscriptionDate(ByVal licenceId As String) As String
        If Not File.Exists(Path.Combine(DataFolder, "subscriptions.xml")) Then Return ""
        For Each s As XmlElement In Data("subscriptions.xml").SelectNodes("/subscriptions/subscription")
            If s.GetAttribute("licence") = licenceId Then Return s.GetAttribute("date")
        Next
        Return ""
    End Function
End Class
