' Declares a Windows Forms form: its designer-managed controls, the cleanup of its component
' container, and the fields the form's logic shares. The controls are text boxes, labels, panels,
' two data grids, two buttons and a tab page. The fields hold mode flags, query and condition
' strings, a date, a help-data table and a report table. The constructor must build the controls
' before anything uses them.
Imports System
Imports MySql.Data.MySqlClient
Imports System.Data
Imports MySql.Data
Imports System.Globalization.CultureInfo
<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Public Class OEUpdtSQT
	Inherits System.Windows.Forms.Form

    'Form overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        ' Try/Finally makes the base Dispose run even if disposing the component container throws.
        Try
            ' When disposing is False the call comes from the finalizer, so managed components are
            ' left alone. The container is Nothing when no designer component needed it.
            If disposing AndAlso components IsNot Nothing Then
                components.Dispose()
            End If
        Finally
            ' The base call releases the form's window handle and its child controls.
            MyBase.Dispose(disposing)
        End Try
    End Sub

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    ''' <summary>
    ''' WithEvents lets Handles clauses elsewhere in the class bind to these controls' events.
    ''' Friend makes them reachable from the rest of the assembly.
    ''' </summary>
    Friend WithEvents DataGridView1 As System.Windows.Forms.DataGridView
    Friend WithEvents Panel5 As System.Windows.Forms.Panel
    Friend WithEvents Label15 As System.Windows.Forms.Label
    Friend WithEvents gnetamnt As System.Windows.Forms.TextBox
    Friend WithEvents tstaxamnt As System.Windows.Forms.TextBox
    Friend WithEvents Label12 As System.Windows.Forms.Label
    Friend WithEvents pkngunit As System.Windows.Forms.TextBox
    Friend WithEvents txtwtpunit As System.Windows.Forms.Label
    Friend WithEvents measunit As System.Windows.Forms.TextBox
    Friend WithEvents txtpkngunit As System.Windows.Forms.Label
    Friend WithEvents txtpacksize As System.Windows.Forms.Label
    Friend WithEvents packsize As System.Windows.Forms.TextBox
    Friend WithEvents invdiscp As System.Windows.Forms.TextBox
    Friend WithEvents invdisca As System.Windows.Forms.TextBox
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents nnetamnt As System.Windows.Forms.TextBox
    Friend WithEvents cartamnt As System.Windows.Forms.TextBox
    Friend WithEvents txtcartcode As System.Windows.Forms.Label
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents tqty As System.Windows.Forms.TextBox
    Friend WithEvents Label10 As System.Windows.Forms.Label
    Friend WithEvents tnetamnt As System.Windows.Forms.TextBox
    Friend WithEvents tdiscamnt As System.Windows.Forms.TextBox
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents tamount As System.Windows.Forms.TextBox
    Friend WithEvents GridStock As System.Windows.Forms.DataGridView
    Friend WithEvents itemcode As System.Windows.Forms.TextBox
    Friend WithEvents itemdesc As System.Windows.Forms.TextBox
    Friend WithEvents Panel4 As System.Windows.Forms.Panel
    Friend WithEvents BAdd1 As System.Windows.Forms.Button
    Friend WithEvents BDel1 As System.Windows.Forms.Button
    Friend WithEvents TabPage3 As System.Windows.Forms.TabPage
    Friend WithEvents termsncond As System.Windows.Forms.TextBox
    Friend WithEvents Label16 As System.Windows.Forms.Label
    Friend WithEvents advtaxp As System.Windows.Forms.TextBox
    Friend WithEvents advtaxa As System.Windows.Forms.TextBox
    Friend WithEvents Label11 As System.Windows.Forms.Label
    Friend WithEvents tnetamnt1 As System.Windows.Forms.TextBox

	Dim ActiInit As VariantType
	Dim CurRec As VariantType
	Dim AddMode As VariantType
	Dim misErrors As VariantType
	Dim mQuery As String
	Dim MaxCode As VariantType
	Dim CurrCode As VariantType
    Dim mtranno As Integer
    Dim dtFindHelpData As DataTable
    Dim mFindQuery As String
    Dim mFindCond As String
    Dim mErrMessage As String
    Dim mCurrDate As DateTime
    ''' <summary>
    ''' These Boolean flags start as False when the form is constructed.
    ''' </summary>
    Dim AlowAdd As Boolean
    Dim AlowEdt As Boolean
    Dim AlowDel As Boolean
    Dim AlowPrnt As Boolean
    ''' <summary>
    ''' The report table is created empty with the fixed name "RptTable", one instance per form.
    ''' </summary>
    Dim dtTable As New DataTable("RptTable")

    ''' <summary>
    ''' InitializeComponent creates and lays out the declared controls. Until it runs, every control
    ''' field is Nothing.
    ''' </summary>
    Public Sub New()
        InitializeComponent()
    End Sub
End Class
