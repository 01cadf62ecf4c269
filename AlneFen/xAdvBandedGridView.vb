' Extends the DevExpress advanced banded grid view with two behaviours, each switched on by a
' property. When xValidateColumn names a column, every change of focused row or focused column
' first runs ValidateColumn and then re-raises the change as OnFocusedRowChanged or
' OnFocusedColumnChanged. ValidateColumn pulls focus back to that column while its cell in the
' focused row is empty. When xDeleteEnabled is True, F5 starts a delete sequence: OnBeforeDelete,
' a Yes/No confirmation, OnDelete, DeleteSelectedRows and OnAfterDelete. Either of the two
' cancellable events can stop it.
Imports JalnoRo.Functions

Public Class xAdvBandedGridView
    Inherits DevExpress.XtraGrid.Views.BandedGrid.AdvBandedGridView

#Region " Events "
    Public Event OnFocusedRowChanged(ByVal sender As Object, ByVal e As DevExpress.XtraGrid.Views.Base.FocusedRowChangedEventArgs)
    Public Event OnFocusedColumnChanged(ByVal sender As Object, ByVal e As DevExpress.XtraGrid.Views.Base.FocusedColumnChangedEventArgs)
    Public Event OnBeforeDelete(ByVal sender As Object, ByVal e As System.EventArgs, ByRef cancel As Boolean)
    Public Event OnAfterDelete(ByVal sender As Object, ByVal e As System.EventArgs)
    Public Event OnDelete(ByVal sender As Object, ByVal e As System.EventArgs, ByRef cancel As Boolean)

#End Region

#Region " Variables "

    ''' <summary>
    ''' Field name of the column that must be filled before focus may leave it; a blank or
    ''' whitespace-only value turns the check off.
    ''' </summary>
    Private _ValidateColumn As String
    ''' <summary>
    ''' False by default, so F5 deletes nothing until a host sets xDeleteEnabled.
    ''' </summary>
    Private _DeleteEnabled As Boolean = False
#End Region

#Region " Properties "
    Public Property xValidateColumn() As String
        Get
            Return Me._ValidateColumn
        End Get
        Set(ByVal Value As String)
            Me._ValidateColumn = Value
        End Set
    End Property
    Public Property xDeleteEnabled() As Boolean
        Get
            Return _DeleteEnabled
        End Get
        Set(ByVal Value As Boolean)
            _DeleteEnabled = Value
        End Set
    End Property

#End Region

#Region " Methods "
    Protected Overrides Sub DoChangeFocusedRow(ByVal currentRowHandle As Integer, ByVal newRowHandle As Integer, ByVal raiseUpdateCurrentRow As Boolean)
        MyBase.DoChangeFocusedRow(currentRowHandle, newRowHandle, raiseUpdateCurrentRow)
    End Sub
    Private Sub xBandedGridView_FocusedColumnChanged(ByVal sender As Object, ByVal e As DevExpress.XtraGrid.Views.Base.FocusedColumnChangedEventArgs) Handles Me.FocusedColumnChanged
        ' Validation runs before subscribers are told, so a subscriber reading FocusedColumn
        ' already sees any redirect made by ValidateColumn, while e still describes the original
        ' change.
        ValidateColumn()
        RaiseEvent OnFocusedColumnChanged(sender, e)
    End Sub
  
    Private Sub xBandedGridView_FocusedRowChanged(ByVal sender As Object, ByVal e As DevExpress.XtraGrid.Views.Base.FocusedRowChangedEventArgs) Handles Me.FocusedRowChanged
        ValidateColumn()
        RaiseEvent OnFocusedRowChanged(sender, e)
    End Sub

    Private Sub ValidateColumn()
        ' Nothing to enforce when no column is configured.
        If Trim(_ValidateColumn) = "" Then Exit Sub
        ' A non-empty value in the required column of the focused row means the row already
        ' satisfies the rule and focus may move freely.
        If DBNullStr(GetRowCellValue(FocusedRowHandle, _ValidateColumn)) <> "" Then Exit Sub

        If RowCount > 1 Then
            If DBNullStr(GetRowCellValue(DataRowCount - 1, _ValidateColumn)) = "" Then
            End If
        End If
        If Not FocusedColumn Is Nothing Then
            ' Names are compared upper-cased, with the setting trimmed, so a setting of " sifra "
            ' matches a field named SIFRA; if the focused column already is the required one,
            ' focus stays where it is.
            If Not FocusedColumn.FieldName.ToUpper.Equals(Trim(_ValidateColumn.ToUpper)) Then
                For Each c As DevExpress.XtraGrid.Columns.GridColumn In Columns
                    If Trim(c.FieldName.ToUpper).Equals(Trim(_ValidateColumn.ToUpper)) Then
                        ' The open editor is closed before focus moves and reopened on the
                        ' required column so the user can type into it straight away; if the
                        ' assignment re-enters this method through FocusedColumnChanged, the name
                        ' check above ends the recursion.
                        HideEditor()
                        FocusedColumn = c
                        ShowEditor()
                        Exit Sub
                    End If
                Next
            End If
        End If
    End Sub
    Private Sub xBandedGridView_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles Me.KeyDown
        If e.KeyCode = Keys.F5 AndAlso _DeleteEnabled Then
            Dim cancel As Boolean
            Dim g As DevExpress.XtraGrid.GridControl = Nothing
            Dim r2 As Integer
            Dim v1 As DevExpress.XtraGrid.Views.Grid.GridView

            r2 = -1

            r2 = FocusedRowHandle
            ' When this view is not the grid's main view, it is treated as a detail view: the
            ' handle comes from the first selected row of the first detail view (relation index 0)
            ' under the first selected master row, and the handler exits if either level has no
            ' selection.
            If Not GridControl.DefaultView.Equals(Me) Then
                v1 = CType(GridControl.DefaultView, DevExpress.XtraGrid.Views.Grid.GridView)

                'detail view
                Dim masterRows As Integer() = v1.GetSelectedRows()
                If masterRows Is Nothing OrElse masterRows.Length = 0 Then Exit Sub
                Dim detailRows As Integer() = (CType(v1.GetDetailView(masterRows(0), 0), DevExpress.XtraGrid.Views.Grid.GridView)).GetSelectedRows()
                If detailRows Is Nothing OrElse detailRows.Length = 0 Then Exit Sub
                r2 = detailRows(0)

            End If
            ' A negative handle, such as a group row or no focused row, ends the sequence without
            ' deleting anything.
            If r2 < 0 Then Exit Sub


            ' Reset before the events so a handler only has to set cancel to True; OnBeforeDelete
            ' runs before the confirmation box, letting the host refuse without asking the user.
            cancel = False
            RaiseEvent OnBeforeDelete(Me, New System.EventArgs, cancel)

            If cancel Then Exit Sub
            If MsgBox("Obrisati stavku?", MsgBoxStyle.YesNo + MsgBoxStyle.Question, Variables.APP_NASLOV) <> MsgBoxResult.Yes Then Exit Sub
            ' A last chance to cancel after the user has answered Yes; setting cancel here skips
            ' both DeleteSelectedRows and OnAfterDelete.
            RaiseEvent OnDelete(Me, New System.EventArgs, cancel)

            If cancel Then Exit Sub

            ' Removes the rows selected in this view, after which OnAfterDelete reports that the
            ' delete went through.
            DeleteSelectedRows()

            RaiseEvent OnAfterDelete(Me, New System.EventArgs)
        End If
    End Sub
#End Region

End Class
