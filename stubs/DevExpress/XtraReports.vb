' STAND-IN for DevExpress.XtraReports.UI (DevExpress WinForms, which no registry serves; a renderer, so a plain
' stand-in): a report is a list of bands holding labels bound to fields of its DataSource/DataMember. CreateDocument
' renders it as lines of cells (the report header and footer once, a group header for each new group value, the
' detail band for each row), which the preview shows, the print dialog prints and the exports write as PDF, CSV,
' RTF and HTML.
Imports System.ComponentModel
Imports System.Drawing.Printing
Imports System.Globalization
Imports DevExpress.Printing

Namespace DevExpress.XtraReports.UI

    Public Class XRBinding
        Public ReadOnly Property PropertyName As String
        Public ReadOnly Property DataMember As String
        Public ReadOnly Property FormatString As String
        Public Sub New(ByVal propertyName As String, ByVal dataMember As String, ByVal formatString As String)
            Me.PropertyName = propertyName
            Me.DataMember = dataMember
            Me.FormatString = formatString
        End Sub
    End Class

    Public Class XRBindingCollection
        Inherits List(Of XRBinding)
        ''' <summary>
        ''' The dataSource argument is dropped in this stub, and a label reads its field from the
        ''' row the report passes in; DevExpress keeps the data source in the binding.
        ''' </summary>
        Public Overloads Sub Add(ByVal propertyName As String, ByVal dataSource As Object, ByVal dataMember As String)
            Add(propertyName, dataSource, dataMember, "")
        End Sub
        Public Overloads Sub Add(ByVal propertyName As String, ByVal dataSource As Object, ByVal dataMember As String, ByVal formatString As String)
            MyBase.Add(New XRBinding(propertyName, dataMember, formatString))
        End Sub
    End Class

    ''' <summary>A text on a band: its own Text, or the field it is bound to, formatted.</summary>
    Public Class XRLabel
        Inherits Component
        Public Property Name As String = ""
        Public Property Text As String = ""
        ''' <summary>
        ''' Font and SizeF are only stored in this stub and nothing reads them when rendering,
        ''' whereas DevExpress lays out and draws labels with them.
        ''' </summary>
        Public Property Font As Font
        Public Property SizeF As SizeF
        Public ReadOnly Property DataBindings As New XRBindingCollection

        Friend Function Render(ByVal row As DataRow) As String
            Dim b = DataBindings.FirstOrDefault(Function(x) x.PropertyName = "Text")
            If b Is Nothing OrElse row Is Nothing Then Return Text
            Dim field = b.DataMember.Substring(b.DataMember.LastIndexOf("."c) + 1)
            Dim v = row(field)
            If TypeOf v Is DBNull Then Return ""
            If b.FormatString <> "" Then Return String.Format(CultureInfo.CurrentCulture, b.FormatString, v)
            Return Convert.ToString(v, CultureInfo.CurrentCulture)
        End Function
    End Class

    Public Class Band
        Inherits Component
        Public Property Name As String = ""
        Public ReadOnly Property Controls As New List(Of XRLabel)
    End Class

    Public Class ReportHeaderBand
        Inherits Band
    End Class

    Public Class ReportFooterBand
        Inherits Band
    End Class

    Public Class DetailBand
        Inherits Band
    End Class

    Public Class GroupField
        Public ReadOnly Property FieldName As String
        Public Sub New(ByVal fieldName As String)
            Me.FieldName = fieldName
        End Sub
    End Class

    Public Class GroupHeaderBand
        Inherits Band
        Public ReadOnly Property GroupFields As New List(Of GroupField)
    End Class

    Public Class Watermark
        Public Property Text As String = ""
        Public Property TextTransparency As Integer
        Public Property ForeColor As Color = Color.Gray
    End Class

    Public Class XtraReport
        Inherits Component

        Private _Lines As List(Of String())

        Public Property DataSource As Object
        Public Property DataMember As String = ""
        Public ReadOnly Property Bands As New List(Of Band)
        Public ReadOnly Property Watermark As New Watermark
        Public Property Margins As New Margins(100, 100, 100, 100)

        Private Function Rows() As List(Of DataRow)
            Dim tb = TryCast(DataSource, DataTable)
            If TypeOf DataSource Is DataSet Then tb = CType(DataSource, DataSet).Tables(DataMember)
            If tb Is Nothing Then Return New List(Of DataRow)
            Return tb.Rows.Cast(Of DataRow).ToList()
        End Function

        Private Shared Function Line(ByVal band As Band, ByVal row As DataRow) As String()
            Return band.Controls.Select(Function(c) c.Render(row)).ToArray()
        End Function

        ''' <summary>Renders the bands over the rows into the document's lines.</summary>
        Public Sub CreateDocument()
            _Lines = New List(Of String())
            Dim data = Rows()
            Dim first = data.FirstOrDefault()
            For Each b In Bands.OfType(Of ReportHeaderBand)()
                _Lines.Add(Line(b, first))
            Next
            Dim lastGroup As String = Nothing
            For Each r In data
                For Each g In Bands.OfType(Of GroupHeaderBand)()
                    ' Rows are not sorted by the group fields, so a header appears wherever the
                    ' key differs from the previous row's; DevExpress sorts groups ascending by
                    ' default, so equal values end up in one group.
                    Dim key = String.Join("|", g.GroupFields.Select(Function(f) Convert.ToString(r(f.FieldName), CultureInfo.InvariantCulture)))
                    If key <> lastGroup Then
                        _Lines.Add(Line(g, r))
                        lastGroup = key
                    End If
                Next
                For Each d In Bands.OfType(Of DetailBand)()
                    _Lines.Add(Line(d, r))
                Next
            Next
            For Each b In Bands.OfType(Of ReportFooterBand)()
                _Lines.Add(Line(b, first))
            Next
        End Sub

        Private ReadOnly Property Document As List(Of String())
            Get
                If _Lines Is Nothing Then CreateDocument()
                Return _Lines
            End Get
        End Property

        Public Sub ShowPreviewDialog()
            SimpleDocument.Preview("Pregled ispisa", Document, Watermark.Text)
        End Sub

        Public Function PrintDialog() As DialogResult
            Return SimpleDocument.Print(Document, Margins)
        End Function

        Public Sub ExportToPdf(ByVal path As String)
            IO.File.WriteAllBytes(path, SimpleDocument.Pdf(Document, Watermark.Text))
        End Sub

        Public Sub ExportToCsv(ByVal path As String)
            IO.File.WriteAllText(path, SimpleDocument.Csv(Document), Global.System.Text.Encoding.UTF8)
        End Sub

        Public Sub ExportToRtf(ByVal path As String)
            IO.File.WriteAllText(path, SimpleDocument.Rtf(Document, Watermark.Text), Global.System.Text.Encoding.ASCII)
        End Sub

        Public Sub ExportToHtml(ByVal path As String)
            IO.File.WriteAllText(path, SimpleDocument.Html(Document, Watermark.Text), Global.System.Text.Encoding.UTF8)
        End Sub
    End Class

End Namespace
