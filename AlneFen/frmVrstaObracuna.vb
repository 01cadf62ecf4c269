' Edits one interest header record and its dated rate rows in a single dialog. Set ID first and
' then call Initialize; an empty ID means a new header. Initialize loads the rows into a DataTable
' bound to the grid and, for an existing header, reads its name and imported flag. Adding, editing
' and deleting rates change only that in-memory table, through a child dialog. Spremi then writes
' the header and all rows in one transaction, and a successful save ends the dialog with OK.
Imports JalnoRo.Database.Types
Imports JalnoRo.Database.Attributes
Imports JalnoRo.Database
Imports JalnoRo.Functions
Imports DevExpress.XtraEditors.DXErrorProvider

Public Class frmVrstaObracuna

#Region "declarations"
    ''' <summary>
    ''' Bound to the grid and edited in place; no row change reaches the database until Spremi runs.
    ''' </summary>
    Private WithEvents KamataTB As DataTable = Nothing
    ''' <summary>
    ''' Empty means the header is not saved yet; otherwise the value goes through CInt, so it must
    ''' be numeric text.
    ''' </summary>
    Private _ID As String = ""
    ''' <summary>
    ''' Set from the header's imported column; it disables the toolbar and also blocks the grid's
    ''' keyboard and mouse shortcuts.
    ''' </summary>
    Private bImported As Boolean = False
#End Region

#Region "properties"

    Public Property ID() As String
        Get
            Return _ID
        End Get
        Set(ByVal Value As String)
            _ID = Value
        End Set
    End Property
#End Region

    Public Sub Initialize()
        Try
            ' For a new header the filter uses -1, so the grid still gets the table's columns to
            ' bind to while no rows are expected.
            Dim sSQL As String = "SELECT * FROM interest_kamata_stavka " & _
                    " WHERE kamata_glava_id=" & If(_ID = "", "-1", CInt(_ID).ToString) & _
                    " ORDER by datum "

            ' Later code reads columns by lower-case names such as datum and kamata_glava_id.
            KamataTB = SetColumnNamesLCase(Common.GetDataTable(sSQL))
            StavkaGrid.DataSource = KamataTB

            If _ID <> "" Then
                Dim dr As DataRow = Common.GetDataRow("SELECT * FROM interest_kamata_glava WHERE id=" & CInt(_ID).ToString)
                Naziv.Text = DBNullStr(dr("naziv"))

                bImported = DBNullBool(dr("imported"))

                ' Imported headers are read-only.
                If bImported Then
                    Me.pb_save.Enabled = False
                    Me.pb_dodaj.Enabled = False
                    Me.pb_izmjeni.Enabled = False
                    Me.pb_obrisi.Enabled = False
                    Me.LockPicture.Visible = True
                    Me.LockLabel.Visible = True
                End If
            End If
        Catch ex As Exception
            Message(ex, "")
        End Try
    End Sub

    Private Sub pb_save_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles pb_save.Click
        If Spremi() Then
            Me.DialogResult = System.Windows.Forms.DialogResult.OK
        End If
    End Sub

    Private Function Spremi() As Boolean
        Try
            ' The required check runs before the transaction opens, so a blank name returns
            ' without starting one.
            If Not CheckRequired(Naziv) Then Return False

            Common.BeginTransaction()

            Dim bNew As Boolean = False
            Dim sSQL As String = ""

            ' Two parameters; the insert uses only @naziv, and @id gets its value afterwards.
            Dim params(1) As DatabaseLayerParameter
            params(0) = New DatabaseLayerParameter("@id", Types.DatabaseLayerDBType.NUMBER)
            params(1) = New DatabaseLayerParameter("@naziv", Types.DatabaseLayerDBType.VARCHAR)
            params(1).Value = Naziv.Text

            If _ID = "" Then
                bNew = True
                sSQL = "INSERT INTO interest_kamata_glava (naziv) VALUES (@naziv) "

                Common.ExecuteSQL(sSQL, params)

                ' Read right after the insert, so the new header's key can be stamped onto the
                ' rate rows.
                params(0).Value = GetIdentity()
            Else
                sSQL = "UPDATE interest_kamata_glava " & _
                        "SET naziv=@naziv" & _
                        " WHERE id=@id"

                params(0).Value = CInt(_ID)
                Common.ExecuteSQL(sSQL, params)
            End If

            ' Every row gets the header key. For example, if a new header receives identity 42,
            ' each row's kamata_glava_id becomes 42 before the rows are written.
            FillDataColumnWithValue(KamataTB, "kamata_glava_id", params(0).Value)
            Common.UpdateDataTable("interest_kamata_stavka", KamataTB, "id", Nothing, Nothing, False)

            Common.CommitTransaction()

            ' Set only after the commit, so a failed save of a new header leaves _ID empty and the
            ' next try inserts again.
            _ID = params(0).Value

            Return True

        Catch ex As Exception
            ' Undoes the header write as well when writing the rows fails.
            Common.RollbackTransaction()
            Message(ex, "")
            Return False
        End Try
    End Function

    ''' <summary>
    ''' The defaults are today's date and a rate of 0; cancelling the child dialog adds nothing.
    ''' </summary>
    Private Sub NovaStopa()
        Try
            Using frm As New frmVrstaObracunaStopa
                frm.Datum.DateTime = Now.Date
                frm.Stopa.Value = 0

                If frm.ShowDialog(Me) = Windows.Forms.DialogResult.OK Then
                    Dim dr As DataRow = KamataTB.NewRow
                    dr("datum") = frm.Datum.DateTime
                    dr("stopa") = frm.Stopa.Value
                    dr("oznaka") = frm.Oznaka.EditValue
                    dr("tip") = frm.Tip.EditValue
                    KamataTB.Rows.Add(dr)
                End If
            End Using

        Catch ex As Exception
            Message(ex, "")
        End Try
    End Sub

    Private Sub OtvoriStopu()
        Try
            If Me.StavkaView.SelectedRowsCount <= 0 Then Exit Sub

            ' Only the first selected row is edited.
            Dim dr As DataRow = StavkaView.GetDataRow(StavkaView.GetSelectedRows(0))

            Using frm As New frmVrstaObracunaStopa
                frm.Datum.DateTime = CDate(dr("datum"))
                frm.Stopa.Value = CDec(dr("stopa"))
                frm.Oznaka.EditValue = dr("oznaka")
                frm.Tip.EditValue = dr("tip")

                If frm.ShowDialog(Me) = Windows.Forms.DialogResult.OK Then
                    dr("datum") = frm.Datum.DateTime
                    dr("stopa") = frm.Stopa.Value
                    dr("oznaka") = frm.Oznaka.EditValue
                    dr("tip") = frm.Tip.EditValue
                End If
            End Using

        Catch ex As Exception
            Message(ex, "")
        End Try
    End Sub

    Private Sub ObrisiStopu()
        Try
            If Me.StavkaView.SelectedRowsCount <= 0 Then Exit Sub

            If MsgBox("OBRISATI OZNAČENU STOPU?", MsgBoxStyle.Question + MsgBoxStyle.YesNo) <> MsgBoxResult.Yes Then Exit Sub

            ' The removal is written to the database only when Spremi runs.
            StavkaView.DeleteSelectedRows()

        Catch ex As Exception
            Message(ex, "")
        End Try
    End Sub

    Private Sub pb_dodaj_ItemClick(ByVal sender As System.Object, ByVal e As DevExpress.XtraBars.ItemClickEventArgs) Handles pb_dodaj.ItemClick
        NovaStopa()
    End Sub

    Private Sub pb_izmjeni_ItemClick(ByVal sender As System.Object, ByVal e As DevExpress.XtraBars.ItemClickEventArgs) Handles pb_izmjeni.ItemClick
        OtvoriStopu()
    End Sub

    Private Sub pb_obrisi_ItemClick(ByVal sender As System.Object, ByVal e As DevExpress.XtraBars.ItemClickEventArgs) Handles pb_obrisi.ItemClick
        ObrisiStopu()
    End Sub

    Private Sub StavkaView_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles StavkaView.KeyDown
        ' Enter edits and Delete removes, but only when the header is not imported, because
        ' disabling the toolbar does not stop these keys.
        If e.KeyCode = Keys.Enter AndAlso Not bImported Then OtvoriStopu()
        If e.KeyCode = Keys.Delete AndAlso Not bImported Then ObrisiStopu()
    End Sub

    Private Sub StavkaView_MouseDown(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles StavkaView.MouseDown
        ' A left double-click edits the selected rate, under the same imported check.
        If e.Button = Windows.Forms.MouseButtons.Left AndAlso e.Clicks = 2 AndAlso Not bImported Then OtvoriStopu()
    End Sub
End Class
