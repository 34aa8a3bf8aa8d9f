' Declares a Windows Forms point-of-sale screen as a designer-managed partial class, holding its
' controls, grid column indexes and working state. Every control is a WithEvents field, so event
' handlers can bind to it with Handles clauses. Two sets of integer constants give fixed column
' positions for two grids, letting code address cells by name rather than by number. The remaining
' instance fields carry the form's state between event handlers, with its database connection
' object created as soon as the form is constructed.
<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Public Class frmFullPOS
    Inherits System.Windows.Forms.Form

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    ''' <summary>
    ''' Friend lets other code in the same assembly reach these controls, and WithEvents means
    ''' assigning a new instance to the field moves any Handles-bound handlers onto that new
    ''' instance.
    ''' </summary>
    Friend WithEvents txtBatchCode As System.Windows.Forms.TextBox
    Friend WithEvents plCal As System.Windows.Forms.Panel
    Friend WithEvents btndot As System.Windows.Forms.Button
    Friend WithEvents btn0 As System.Windows.Forms.Button
    Friend WithEvents btn9 As System.Windows.Forms.Button
    Friend WithEvents btn8 As System.Windows.Forms.Button
    Friend WithEvents btn7 As System.Windows.Forms.Button
    Friend WithEvents btn6 As System.Windows.Forms.Button
    Friend WithEvents btn5 As System.Windows.Forms.Button
    Friend WithEvents btn4 As System.Windows.Forms.Button
    Friend WithEvents btn3 As System.Windows.Forms.Button
    Friend WithEvents btn2 As System.Windows.Forms.Button
    Friend WithEvents btn1 As System.Windows.Forms.Button
    Friend WithEvents flpTable As System.Windows.Forms.FlowLayoutPanel
    Friend WithEvents clbKOT As System.Windows.Forms.CheckedListBox
    Friend WithEvents plCellNumKb As System.Windows.Forms.Panel
    Friend WithEvents bClear As System.Windows.Forms.Button
    Friend WithEvents bDot As System.Windows.Forms.Button
    Friend WithEvents b0 As System.Windows.Forms.Button
    Friend WithEvents b9 As System.Windows.Forms.Button
    Friend WithEvents b8 As System.Windows.Forms.Button
    Friend WithEvents b7 As System.Windows.Forms.Button
    Friend WithEvents b6 As System.Windows.Forms.Button
    Friend WithEvents b5 As System.Windows.Forms.Button
    Friend WithEvents b4 As System.Windows.Forms.Button
    Friend WithEvents b3 As System.Windows.Forms.Button
    Friend WithEvents b2 As System.Windows.Forms.Button
    Friend WithEvents b1 As System.Windows.Forms.Button
    Friend WithEvents btnPendingBill As System.Windows.Forms.Button
    Friend WithEvents chkClosedBill As System.Windows.Forms.CheckBox
    Friend WithEvents gbKOT As System.Windows.Forms.GroupBox
    Friend WithEvents btnClose As System.Windows.Forms.Button
    Friend WithEvents btnKOT As System.Windows.Forms.Button
    Friend WithEvents plKOT As System.Windows.Forms.Panel
    Friend WithEvents btnChange As System.Windows.Forms.Button
    Friend WithEvents Label9 As System.Windows.Forms.Label
    Friend WithEvents btnCancel As System.Windows.Forms.Button
    Friend WithEvents Label12 As System.Windows.Forms.Label
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents gbMOP As System.Windows.Forms.GroupBox
    Friend WithEvents rdoCredit As System.Windows.Forms.RadioButton
    Friend WithEvents rdoCash As System.Windows.Forms.RadioButton
    Friend WithEvents rdoMixed As System.Windows.Forms.RadioButton
    Friend WithEvents btnHold As System.Windows.Forms.Button
    Friend WithEvents btnPrint As System.Windows.Forms.Button
    Friend WithEvents btnSave1 As System.Windows.Forms.Button
    Friend WithEvents btnNew As System.Windows.Forms.Button
    Friend WithEvents btnPreview As System.Windows.Forms.Button
    Friend WithEvents flp As System.Windows.Forms.FlowLayoutPanel
    Friend WithEvents gbPL As System.Windows.Forms.GroupBox
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents chkCodeSearch As System.Windows.Forms.CheckBox
    Friend WithEvents btnBillList As System.Windows.Forms.Button
    Friend WithEvents chkBillCopytoKOT As System.Windows.Forms.CheckBox
    Friend WithEvents btnKOTPreview As System.Windows.Forms.Button
    Friend WithEvents lblMobleNo As System.Windows.Forms.Label
    ''' <summary>
    ''' A BackgroundWorker runs DoWork on a thread-pool thread, so code there must not touch these
    ''' controls directly; results are meant to return through RunWorkerCompleted or
    ''' ProgressChanged, which are raised on the thread that started the worker.
    ''' </summary>
    Friend WithEvents bw As System.ComponentModel.BackgroundWorker
    Friend WithEvents btnCustAdd As System.Windows.Forms.Button
    Friend WithEvents GroupBox1 As System.Windows.Forms.GroupBox
    Friend WithEvents flpFloor As System.Windows.Forms.FlowLayoutPanel
    Friend WithEvents btnDrawer As System.Windows.Forms.Button
    Friend WithEvents flpModifier As Windows.Forms.FlowLayoutPanel
    Friend WithEvents Label5 As Windows.Forms.Label
    Friend WithEvents flpFDS As Windows.Forms.FlowLayoutPanel

    ' Grid Sales Invoice
    Public Const SNo As Integer = 0
    ''' <summary>
    ''' These indexes run without gaps from 0 through 24, so a grid addressed by them needs at least
    ''' 25 columns. Inserting a column in the middle means renumbering every later constant, or
    ''' cells such as NetAmt (19) will read the wrong column.
    ''' </summary>
    Public Const BId As Integer = 1
    Public Const BCo As Integer = 2
    Public Const IId As Integer = 3
    Public Const ICo As Integer = 4
    Public Const INa As Integer = 5
    Public Const MRP As Integer = 6
    Public Const Qty As Integer = 7
    Public Const Free As Integer = 8
    Public Const prt As Integer = 9         '//Ptr-Sales Return
    Public Const CRat As Integer = 10
    Public Const Rat As Integer = 11
    Public Const groAmt As Integer = 12
    Public Const DisPer As Integer = 13
    Public Const DisAmt As Integer = 14
    Public Const Amt As Integer = 15
    Public Const txbl As Integer = 16
    Public Const Ntxbl As Integer = 17
    Public Const TaxAmt As Integer = 18
    Public Const NetAmt As Integer = 19
    Public Const taxInc As Integer = 20
    Public Const BCT As Integer = 21
    Public Const KOT As Integer = 22
    Public Const TPer As Integer = 23
    Public Const Des As Integer = 24

    ' Grid KOT
    Public Const KSNo As Integer = 0
    ''' <summary>
    ''' The K-prefixed indexes run from 0 through 9, so the second grid needs at least 10 columns,
    ''' and they are independent of the constants above; for example KQty is 4 while Qty is 7.
    ''' </summary>
    Public Const KIId As Integer = 1
    Public Const KICo As Integer = 2
    Public Const KINa As Integer = 3
    Public Const KQty As Integer = 4
    Public Const KRat As Integer = 5
    Public Const KAmt As Integer = 6
    Public Const KPrn As Integer = 7
    Public Const KDes As Integer = 8
    Public Const KCId As Integer = 9
    ''' <summary>
    ''' As a field initializer this runs when the form is constructed, before the constructor body,
    ''' giving one connection object that every method of this form instance shares.
    ''' </summary>
    Dim obj As New clsdbConnect("")
    Dim RowCount As Integer
    Dim strSql As String
    Dim strKSql As String
    ''' <summary>
    ''' These public fields are not initialized here, so they start as Nothing or False until code
    ''' outside the form sets them, and any reader must allow for those defaults.
    ''' </summary>
    Public dtKOT As DataTable
    Public Printer As String
    Public VchType As String
    Public isCashDesk As Boolean
    Public TakeAway As Boolean
    ''' <summary>
    ''' Fields declared with Dim at class level are Private, and these start at False, 0 or Nothing
    ''' until a handler assigns them.
    ''' </summary>
    Dim EditMode As Boolean
    Dim RefId As Integer
    Dim isTable As Boolean
    Dim Savings As Boolean
    Dim dt As DataTable
    Dim RowIndex As Integer
    Dim TaxType As String
    Dim PartyGSTIN As String
    Dim rIndex As Integer
    Dim cIndex As Integer
    Dim rKIndex As Integer
    Dim cKIndex As Integer
    Dim isKOT As Boolean
    Dim Hold As Boolean
    Dim isKOTPOS As Boolean
    ''' <summary>
    ''' Ctrl holds no control until it is assigned, so any use must first check it for Nothing.
    ''' </summary>
    Dim Ctrl As Control

    Dim BillList As Boolean

End Class
