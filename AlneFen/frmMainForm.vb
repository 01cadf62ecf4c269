' Declares the state fields of a DevExpress ribbon form: an IInterest reference, the current
' alias, table, query, WHERE and ORDER BY text, an action mode, and several DataTables.
Imports System.Data.SqlClient
Imports JalnoRo.Database.Utilities

<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> Partial Public Class frmMainForm
    Inherits DevExpress.XtraBars.Ribbon.RibbonForm

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    Friend IInterest As InterestInterface.IInterest


#Region "Constructing and Destructing Code"
    Private _Initializing As Boolean
    Private CurrentAlias As String
    Private CurrentTable As String
    Private CurrentQuery As String
    Private CurrentWhere As String
    Private CurrentOrderBy As String
    Private ActionMode As Functions.eActionMode

#End Region

#Region "Obračun Tabele"
    ''' <summary>
    ''' Declaring these tables WithEvents lets methods in this partial class attach to their events
    ''' through Handles clauses.
    ''' </summary>
    Private WithEvents ObracunKamataTB As DataTable
    Private WithEvents ObracunUplataTB As DataTable
    Private WithEvents ObracunZatvaranjeTB As DataTable
#End Region

#Region "Kalkulator Tabele"
    Private WithEvents CalcTB As DataTable
#End Region

#Region "Globale Varijable"

#End Region


    Private _VrstaKalkulacije As eVrstaKalkulacije

End Class
