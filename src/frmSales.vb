' Declares part of a Windows Forms sales form: designer-created controls, public placeholder
' controls that print forms read from their caller, a run of integer constants numbered 0 to 26,
' and per-instance state fields. These members are declarations only, with no methods in this
' part. Any behaviour comes from the code that reads and sets them.
Imports System.Data.SqlClient
Imports System.Drawing.Printing
Imports BarcodeLib
Imports QRCoder
Imports FlexCell

<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Public Class frmSales
    Inherits System.Windows.Forms.Form

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    ''' <summary>
    ''' Declared WithEvents so that handler methods can attach to these controls' events through
    ''' Handles clauses rather than explicit AddHandler calls.
    ''' </summary>
    Friend WithEvents lblSOH1 As System.Windows.Forms.Label
    Friend WithEvents txtEVchID As System.Windows.Forms.TextBox
    Friend WithEvents btnNext As System.Windows.Forms.Button
    Friend WithEvents btnPrev As System.Windows.Forms.Button
    Friend WithEvents txt As System.Windows.Forms.TextBox
    Friend WithEvents tabFooter As System.Windows.Forms.TabControl
    Friend WithEvents tabGeneral As System.Windows.Forms.TabPage
    Friend WithEvents tabSettings As System.Windows.Forms.TabPage
    Friend WithEvents lblPriceList As System.Windows.Forms.Label
    Friend WithEvents lblTable As System.Windows.Forms.Label
    Friend WithEvents clbKOT As System.Windows.Forms.CheckedListBox
    Friend WithEvents lblTaxType As System.Windows.Forms.Label
    Friend WithEvents lblMobileNo As System.Windows.Forms.Label
    Friend WithEvents tabDetails As System.Windows.Forms.TabPage
    Friend WithEvents chkTakeAway As System.Windows.Forms.CheckBox
    Friend WithEvents cboSalesOrder As System.Windows.Forms.ComboBox
    Friend WithEvents Label12 As System.Windows.Forms.Label
    Friend WithEvents cboDeliveryNote As System.Windows.Forms.ComboBox
    Friend WithEvents Label5 As System.Windows.Forms.Label
    ' The print forms read these members of their caller; this form has no GST split and no POS
    ' charges, so they stay blank.
    Public cboBillType As New ComboBox, lblIGSTAmt As New Label, lblCGSTAmt As New Label, lblSGSTAmt As New Label, lblCessAmt As New Label, lblFloodCessAmt As New Label
    ''' <summary>
    ''' Each is created with New at declaration, so a print form reading one gets an empty control
    ''' instead of Nothing.
    ''' </summary>
    Public cboFDS As New ComboBox, txtExtraCharge As New TextBox, txtDeliveryCharge As New TextBox, txtServiceCharge As New TextBox

    ''' <summary>
    ''' The constants run from 0 to 26 without gaps or repeats, 27 values in all. Inserting a new
    ''' one between two existing ones means shifting every later value up by one so no two share a
    ''' number.
    ''' </summary>
    Public Const SNo As Integer = 0
    Public Const BId As Integer = 1
    Public Const BCo As Integer = 2
    Public Const IId As Integer = 3
    Public Const ICo As Integer = 4
    Public Const INa As Integer = 5
    Public Const MRP As Integer = 6
    Public Const Qty As Integer = 7
    Public Const Free As Integer = 8
    Public Const prt As Integer = 9
    Public Const CRat As Integer = 10
    Public Const Rat As Integer = 11
    Public Const groAmt As Integer = 12
    Public Const DisPer As Integer = 13
    Public Const DisAmt As Integer = 14
    Public Const Des As Integer = 15
    Public Const EXD As Integer = 16
    Public Const Amt As Integer = 17
    Public Const txbl As Integer = 18
    Public Const Ntxbl As Integer = 19
    Public Const TaxAmt As Integer = 20
    Public Const NetAmt As Integer = 21
    Public Const taxInc As Integer = 22
    Public Const BCT As Integer = 23
    Public Const Exp As Integer = 24
    Public Const KOT As Integer = 25
    ''' <summary>
    ''' TPer holds the highest value, 26, so any count of these positions is TPer + 1, which is 27.
    ''' </summary>
    Public Const TPer As Integer = 26

    ''' <summary>
    ''' Created as a field initializer when the form is constructed, so this one instance serves
    ''' every member of the form for its whole life.
    ''' </summary>
    Dim obj As New clsdbConnect("")
    Private RowCount As Integer
    Public VchType As String
    Public strSql As String
    Public isCashDesk As Boolean
    Public EditMode As Boolean
    Private RefId As Integer
    Private PrintScheme As String
    Private flgLoad As Boolean
    Private DNP As Boolean
    Private SOP As Boolean
    Private RefVch As String
    Private bs As BindingSource
    Dim dt As DataTable
    Private RowIndex As Integer
    Private PartyId As Integer
    Private Party As String
    Private PartyGSTIN As String

End Class
