' Loads localized strings from the embedded Strings.xml resource into an in-memory table, then
' looks them up by numeric id and culture code. LoadLanguageStringTable must run first; until it
' does, Translate and TranslateWithFormat return empty text. Translate folds every culture into
' Croatian or English and falls back step by step to English. TranslateWithFormat then fills
' placeholders in the translated text.
Imports System.Xml
Imports System.Reflection
Imports System.IO

Module Functions
    ''' <summary>
    ''' Holds id, cp and text columns, with one row for each non-empty child element of each
    ''' strings/s node; the element name becomes cp.
    ''' </summary>
    Friend LanguageStringTable As DataTable
    Public CurrentCultureCode As String = "hr-HR"
    Friend Sub LoadLanguageStringTable()
        Dim id As Integer
        Dim NewR As DataRow
        Dim sr As Stream
        Dim xd As New XmlDocument

        Dim rd As String
        rd = Assembly.GetExecutingAssembly.GetName.Name + "." + "Strings.xml"

        sr = Assembly.GetExecutingAssembly.GetManifestResourceStream(rd)
        xd.Load(sr)
        sr.Close()

        LanguageStringTable = New DataTable
        NewR = Nothing : id = 0

        With LanguageStringTable.Columns
            .Add("id", GetType(Integer))
            .Add("cp")
            .Add("text")
        End With

        Dim s As XmlNode
        Dim o As XmlNode
        For Each s In xd.SelectNodes("strings/s")
            ' An s node with an empty id is skipped; its trimmed id text is converted to Integer
            ' implicitly.
            If s.Attributes("id").InnerText <> "" Then
                id = Trim(s.Attributes("id").InnerText)
                For Each o In s.ChildNodes
                    If o.InnerText <> "" Then
                        NewR = LanguageStringTable.NewRow
                        NewR("id") = id
                        NewR("cp") = o.Name
                        NewR("text") = o.InnerText
                        LanguageStringTable.Rows.Add(NewR)
                    End If
                Next
            End If
        Next
    End Sub
    Friend Function Translate(ByVal StringID As Integer, Optional ByVal CP As String = "") As String
        If LanguageStringTable Is Nothing Then
            Return String.Empty
        End If
        If CP = "" Then
            CP = CurrentCultureCode
        End If

        Dim PrimaryCultureCode As String
        ' Any code whose first two letters are hr, sr or sl, in any case, maps to hr-HR; all
        ' others, including an empty code, map to en-EN.
        Select Case UCase(Mid(CP, 1, 2))
            Case "HR", "SR", "SL"
                CP = "hr-HR"
            Case Else
                CP = "en-EN"
        End Select

        Dim SelectedR As DataRow()
        ' Lookups run in order: the exact code, then the primary part (hr or en), then any cp
        ' starting with it, then en, and otherwise empty. For example, sl-SI tries hr-HR, hr, hr*,
        ' then en.
        SelectedR = LanguageStringTable.Select("id=" & StringID.ToString & " AND cp='" & CP & "'")
        If SelectedR IsNot Nothing AndAlso SelectedR.Length > 0 Then
            Return SelectedR(0).Item("text")
        End If

        PrimaryCultureCode = CP.Split("-")(0)
        SelectedR = LanguageStringTable.Select("id=" & StringID.ToString & " AND cp='" & PrimaryCultureCode & "'")
        If SelectedR IsNot Nothing AndAlso SelectedR.Length > 0 Then
            Return SelectedR(0).Item("text")
        End If

        SelectedR = LanguageStringTable.Select("id=" & StringID.ToString)
        For Each R As DataRow In SelectedR
            If R("cp") Like PrimaryCultureCode & "*" Then
                Return R("text")
            End If
        Next

        SelectedR = LanguageStringTable.Select("id=" & StringID.ToString & " AND cp='en'")
        If SelectedR IsNot Nothing AndAlso SelectedR.Length > 0 Then
            Return SelectedR(0).Item("text")
        End If

        Return String.Empty
    End Function
    Friend Function TranslateWithFormat(ByVal StringID As Integer, ByVal CP As String, ByVal ParamArray FormatString() As String) As String
        Dim S As String
        S = Translate(StringID, CP)
        ' An id with no translation gives an empty format string, so the result is empty.
        Return String.Format(S, FormatString)
    End Function
End Module
