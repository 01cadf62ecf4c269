Imports DevExpress.XtraReports.UI

''' <summary>
''' The printed calculation: its name and date, the debtor, each principal with its interest rows, and the
''' totals, filled from RptDataSet's obracun table.
''' </summary>
Public Class rptObracunKamata
    Inherits XtraReport

    ''' <summary>
    ''' The report reads rows from this dataset's obracun table. Every Field binding and the
    ''' DataMember below use that table name.
    ''' </summary>
    Friend RptDataSet As New ReportDataSet
    ''' <summary>
    ''' This caption and lblOIB's are Friend labels with placeholder text, so code outside the
    ''' report can replace the text before printing.
    ''' </summary>
    Friend lblMjesto As New XRLabel With {.Text = "#5#"}
    Friend lblOIB As New XRLabel With {.Text = "#4#"}

    Public Sub New()
        DataSource = RptDataSet
        DataMember = "obracun"

        Dim header As New ReportHeaderBand
        header.Controls.AddRange({New XRLabel With {.Text = "Obračun kamata"}, Field("obracun_naziv"), Field("obracun_datum", "{0:d}"),
                                  Field("obracun_duznik_naziv"), Field("obracun_duznik_adresa"), lblMjesto, Field("obracun_duznik_mjesto"),
                                  lblOIB, Field("obracun_duznik_oib")})

        Dim principal As New GroupHeaderBand
        ' The table is flat, so principal columns repeat on every interest row. Grouping on
        ' stavka_id prints each principal once, above its interest rows from the detail band.
        principal.GroupFields.Add(New GroupField("stavka_id"))
        principal.Controls.AddRange({Field("stavka_datum_od", "{0:d}"), Field("stavka_opis"), Field("stavka_glavnica", "{0:n2}"),
                                     Field("stavka_kamata", "{0:n2}"), Field("stavka_dug", "{0:n2}")})

        Dim interest As New DetailBand
        interest.Controls.AddRange({Field("kamata_datum_od", "{0:d}"), Field("kamata_datum_do", "{0:d}"), Field("kamata_dana"),
                                    Field("kamata_glavnica", "{0:n2}"), Field("kamata_stopa", "{0:n2}"), Field("kamata_oznaka"),
                                    Field("kamata_kamata", "{0:n2}")})

        Dim totals As New ReportFooterBand
        totals.Controls.AddRange({New XRLabel With {.Text = "Ukupno"}, Field("obracun_glavnica", "{0:n2}"), Field("obracun_kamata", "{0:n2}"),
                                  Field("obracun_dug", "{0:n2}")})

        Bands.AddRange({header, principal, interest, totals})
    End Sub

    ''' <summary>
    ''' Each label is named after its column and bound to "obracun." plus that name. An empty format
    ''' shows the raw value, while "{0:n2}" turns 1234.5 into 1,234.50 in a culture using those
    ''' separators.
    ''' </summary>
    Private Shared Function Field(ByVal name As String, Optional ByVal format As String = "") As XRLabel
        Dim l As New XRLabel With {.Name = name}
        ' Passing Nothing as the source makes the binding use the report's own DataSource.
        l.DataBindings.Add("Text", Nothing, "obracun." & name, format)
        Return l
    End Function

End Class
