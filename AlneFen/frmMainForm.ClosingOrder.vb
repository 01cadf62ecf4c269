' Lets the user change the order of the rows in ObracunZatvaranjeTB by swapping their "poz" values
' with a neighbour. Up and down buttons each move the selected row one step and then reselect it
' by its zatvaranje_id. A third button reloads the starting order after the user confirms. Every
' path that changes or could change the order then calls IzracunajKamate, so the interest result
' follows the current order.
#Region "Imports"
Imports System.Data
Imports System.Data.SqlClient

Imports DevExpress.Data
Imports DevExpress.Utils
Imports DevExpress.LookAndFeel
Imports DevExpress.XtraPrinting
Imports DevExpress.XtraPrintingLinks
Imports DevExpress.XtraEditors
Imports DevExpress.Skins
Imports DevExpress.XtraBars
Imports DevExpress.XtraGrid
Imports DevExpress.XtraGrid.Views
Imports DevExpress.XtraGrid.Views.Base
Imports DevExpress.XtraGrid.Views.Grid

Imports InterestInterface
Imports Jalnoro.Database
Imports JalnoRo.Functions
Imports AlneFen.clsKamate

#End Region
Partial Public Class frmMainForm
    Inherits DevExpress.XtraBars.Ribbon.RibbonForm


#Region "Deklarisanje promjenjivih i objekata"

    Private Enum eExportTo
        NONE
        PDF
        EXCEL
        RTF
        HTML
    End Enum

    Public Enum eMainScreen
        NONE
        LISTA
        OBRACUN
        INSTALL_KAMATA
    End Enum

    Public Enum eVrstaKalkulacije
        KALKULIRAJ_BROJ_RATA
        KALKULIRAJ_IZNOS_RATE
    End Enum

#End Region

#Region "ObracunZatvaranja"

    Private Sub pb_zatvaranje_up_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles pb_zatvaranje_up.Click
        Try

            ' With nothing selected, no row moves and the interest is not recalculated.
            If ZatvaranjeView.SelectedRowsCount <= 0 Then Exit Sub

            Dim selektovanRed As DataRow = ZatvaranjeView.GetDataRow(ZatvaranjeView.GetSelectedRows(0))
            Dim pozicijaID As Integer = CInt(selektovanRed("poz"))
            Dim obrID As Integer = CInt(selektovanRed("zatvaranje_id"))

            ' Position 1 is the lowest, so that row cannot move up. Example: the selected row has
            ' id 7 and poz 3, so row 7 gets poz 2 and the row that held poz 2 gets poz 3, all in
            ' one pass. Deleted rows are skipped because reading their fields throws.
            If pozicijaID > 1 Then
                For Each row As DataRow In ObracunZatvaranjeTB.Rows
                    If row.RowState <> DataRowState.Deleted Then
                        If row("zatvaranje_id") = obrID Then
                            row("poz") = pozicijaID - 1
                        ElseIf row("poz") = pozicijaID - 1 Then
                            row("poz") = pozicijaID
                        End If
                    End If
                Next
                SelectZatvaranjeRow(obrID)
            End If

            ' This runs even when no row moved, so the interest is recalculated on an unchanged
            ' order.
            IzracunajKamate()

        Catch ex As Exception
            Message(ex, "")
        End Try
    End Sub

    Private Sub pb_zatvaranje_down_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles pb_zatvaranje_down.Click
        Try

            If ZatvaranjeView.SelectedRowsCount <= 0 Then Exit Sub

            Dim selektovanRed As DataRow = ZatvaranjeView.GetDataRow(ZatvaranjeView.GetSelectedRows(0))
            Dim pozicijaID As Integer = CInt(selektovanRed("poz"))
            Dim obrID As Integer = CInt(selektovanRed("zatvaranje_id"))

            ' Positions are capped at 10, so a row at poz 10 stays where it is. Otherwise this
            ' mirrors the move up, with poz + 1.
            If pozicijaID < 10 Then
                For Each row As DataRow In ObracunZatvaranjeTB.Rows
                    If row.RowState <> DataRowState.Deleted Then
                        If row("zatvaranje_id") = obrID Then
                            row("poz") = pozicijaID + 1
                        ElseIf row("poz") = pozicijaID + 1 Then
                            row("poz") = pozicijaID
                        End If
                    End If
                Next
                SelectZatvaranjeRow(obrID)
            End If

            IzracunajKamate()

        Catch ex As Exception
            Message(ex, "")
        End Try
    End Sub

    Private Sub SelectZatvaranjeRow(ByVal ID As Integer)
        Dim zatvaranjeRow As DataRow = Nothing

        ' Pending edits are committed and the data refreshed first, because the row's index can
        ' change after the swap. The search is therefore by zatvaranje_id, not by the old index.
        ZatvaranjeView.CloseEditor()
        ZatvaranjeView.UpdateCurrentRow()
        ZatvaranjeView.RefreshData()

        For i As Integer = ZatvaranjeView.DataRowCount - 1 To 0 Step -1
            zatvaranjeRow = ZatvaranjeView.GetDataRow(i)
            If CInt(zatvaranjeRow("zatvaranje_id")) = ID Then
                ZatvaranjeView.SelectRow(i)
                ZatvaranjeView.RefreshRow(i)
            End If
        Next
    End Sub

    Private Sub pb_zatvaranje_default_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles pb_zatvaranje_default.Click
        ' The reload happens only on Yes, and the interest is recalculated right after so it
        ' matches the restored order.
        If MsgBox("Učitati početni redosljed zatvaranja?", MsgBoxStyle.YesNo Or MsgBoxStyle.Question) = MsgBoxResult.Yes Then
            ReloadObracunZatvaranjeTable()
            IzracunajKamate()
        End If
    End Sub

#End Region

End Class
