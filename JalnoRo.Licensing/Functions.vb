' Loads interface strings from an XML resource embedded in the assembly into a shared DataTable,
' then looks them up by numeric id and culture code. It also has a helper that shows a modal
' message form. LoadLanguageStringTable must run before Translate, because Translate returns an
' empty string until the table exists.
Imports System.IO
Imports System.Xml
Imports System.Reflection
Friend Module Functions

    ''' <summary>
    ''' Holds one row per non-empty translation, with an integer id, cp and text; stays Nothing
    ''' until LoadLanguageStringTable runs.
    ''' </summary>
    Friend LanguageStringTable As DataTable

    Friend AppName As String = "License manager"
    Public CurrentCultureCode As String = "hr-HR"

    Friend Sub LoadLanguageStringTable()

        Dim XMLDoc As New System.Xml.XmlDocument
        Dim ResourceName As String = Assembly.GetExecutingAssembly.GetName.Name & ".Strings.xml"
        Using xmlStream As Stream = Assembly.GetExecutingAssembly.GetManifestResourceStream(ResourceName)
            XMLDoc.Load(xmlStream)
        End Using

        LanguageStringTable = New DataTable
        Dim TStrRow As DataRow = Nothing

        Dim TempID As Integer = 0

        With LanguageStringTable.Columns
            .Add("id", GetType(Integer))
            .Add("cp")
            .Add("text")
        End With
        Dim TXMLNode As XmlNode
        Dim CRXMLNode As XmlNode
        For Each TXMLNode In XMLDoc.SelectNodes("strings/s")
            ' Entries with an empty id are skipped; otherwise the trimmed id is implicitly
            ' converted to Integer.
            If TXMLNode.Attributes("id").InnerText = "" Then
                GoTo NextProduct
            Else
                TempID = Trim(TXMLNode.Attributes("id").InnerText)
            End If

            'Go through all properties of Product node
            '(they are translations - properties cp= culture-point)
            For Each CRXMLNode In TXMLNode.ChildNodes

                ' Each child element of an s node is one translation: its element name becomes cp,
                ' for example hr-HR or en. Empty texts add no row, so Translate falls through to
                ' its next fallback.
                If CRXMLNode.InnerText = "" Then
                    GoTo NextCulturePoint
                End If
                TStrRow = LanguageStringTable.NewRow
                TStrRow("id") = TempID
                TStrRow("cp") = CRXMLNode.Name
                TStrRow("text") = CRXMLNode.InnerText

                LanguageStringTable.Rows.Add(TStrRow)
NextCulturePoint:
            Next
NextProduct:
        Next TXMLNode

    End Sub

    Friend Function Translate(ByVal StringID As Integer, Optional ByVal CP As String = "") As String
        Dim FoundRows() As DataRow

        Dim SLang As String
        Dim i As Integer

        If LanguageStringTable Is Nothing Then
            Return String.Empty
        End If

        ' Any code is reduced to one of two cultures by its first two letters, case-insensitively.
        ' For example, sr-Latn gives hr-HR and de-DE gives en-EN, so SLang is always hr or en.
        If CP = "" Then CP = CurrentCultureCode

        '// Ako nema CP, uzmi najjeftiniju varijantu
        Select Case UCase(Mid(CP, 1, 2))
            Case "HR", "SR", "SL"
                CP = "hr-HR"
            Case Else
                CP = "en-EN"
        End Select

        '//  Exaktno trazenje
        FoundRows = LanguageStringTable.Select("id=" & StringID.ToString & " AND cp='" & CP & "'")

        If Not (FoundRows Is Nothing) AndAlso (FoundRows.Length > 0) Then
            Return FoundRows(0).Item("text")
        End If

        '// Ako nema, probaj samo SLanguage
        SLang = CP.Split("-")(0)

        FoundRows = LanguageStringTable.Select("id=" & StringID.ToString & " AND cp='" & SLang & "'")

        If Not (FoundRows Is Nothing) AndAlso (FoundRows.Length > 0) Then
            Return FoundRows(0).Item("text")
        End If

        '// Ako ni to nema, potrazi nesto blize
        FoundRows = LanguageStringTable.Select("id=" & StringID.ToString)

        ' Third try: the first row for this id, in load order, whose cp starts with SLang, such as
        ' hr-BA when SLang is hr.
        For Each Frow As DataRow In FoundRows
            If Frow.Item("cp") Like SLang & "*" Then
                Return Frow.Item("text")
            End If
        Next Frow

        '// Ako ni to nema, probaj samo ENGLESKI
        FoundRows = LanguageStringTable.Select("id=" & StringID.ToString & " AND cp='en'")

        If Not (FoundRows Is Nothing) AndAlso (FoundRows.Length > 0) Then
            Return FoundRows(0).Item("text")
        End If

        '// Najzad pribjegni izlazu s praznim znakovnim nizom
        Return String.Empty
    End Function

    Friend Function TranslateWithFormat(ByVal StringID As Integer, ByVal CP As String, ByVal ParamArray FormatString() As String) As String

        ' Fills {0}, {1} and so on in the translated text; a missing translation gives an empty
        ' result.
        Return String.Format(Translate(StringID, CP), FormatString)

    End Function

    Friend Function ShowMessage(ByVal MessageText As String, Optional ByVal Title As String = "") As DialogResult
        Using FM As New frmMessage
            Dim FC As String
            FC = Trim(Title)
            ' A blank or whitespace-only title falls back to AppName; the Using block disposes the
            ' form once the dialog closes.
            If FC = "" Then FC = AppName

            FM.Title = FC
            FM.MessageText = MessageText
            Return FM.ShowDialog()
        End Using

    End Function

End Module
