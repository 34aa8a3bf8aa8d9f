' Designer-generated part of the purchase form: the constructor builds the controls through
' InitializeComponent, and Dispose releases the components container before handing off to the
' base Form. The class also declares the form's controls, a run of integer index constants, and
' private state for connection, editing, binding and row tracking, all shared across the form's
' members.
<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Public Class frmPurchase
    Inherits System.Windows.Forms.Form

    Public Sub New()
        InitializeComponent()
    End Sub

    'Form overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        ' The Finally block makes MyBase.Dispose run even if releasing the components container
        ' throws.
        Try
            ' The container is released only on explicit disposal (disposing True) and only if it
            ' was created; the finalizer path skips it.
            If disposing AndAlso components IsNot Nothing Then
                components.Dispose()
            End If
        Finally
            MyBase.Dispose(disposing)
        End Try
    End Sub

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    Friend WithEvents btnPrev As System.Windows.Forms.Button
    Friend WithEvents btnNext As System.Windows.Forms.Button
    Friend WithEvents Label9 As System.Windows.Forms.Label
    Friend WithEvents ToolTip1 As System.Windows.Forms.ToolTip
    Friend WithEvents tabFooter As System.Windows.Forms.TabControl
    Friend WithEvents tabGeneral As System.Windows.Forms.TabPage
    Friend WithEvents tabSettings As System.Windows.Forms.TabPage
    Friend WithEvents Label5 As System.Windows.Forms.Label

    ''' <summary>
    ''' Twenty-six constants numbered consecutively from SNo = 0 to TPer = 25, one integer index per
    ''' name; for example Qty is 6 and NetAmt is 20.
    ''' </summary>
    Public Const SNo As Integer = 0
    Public Const IId As Integer = 1
    Public Const ICo As Integer = 2
    Public Const INa As Integer = 3
    Public Const BId As Integer = 4
    Public Const BCo As Integer = 5
    Public Const Qty As Integer = 6
    Public Const Free As Integer = 7
    Public Const PRate As Integer = 8
    Public Const CRat As Integer = 9
    Public Const SRate As Integer = 10
    Public Const MRP As Integer = 11
    Public Const GroAmt As Integer = 12
    Public Const DisPer As Integer = 13
    Public Const DisAmt As Integer = 14
    Public Const EXD As Integer = 15
    Public Const Amt As Integer = 16
    Public Const txbl As Integer = 17
    Public Const Ntxbl As Integer = 18
    Public Const TaxAmt As Integer = 19
    Public Const NetAmt As Integer = 20
    Public Const PInc As Integer = 21
    Public Const BCT As Integer = 22
    Public Const NBc As Integer = 23
    Public Const Exp As Integer = 24
    Public Const TPer As Integer = 25

    Private obj As New clsdbConnect("")
    Private RowCount As Integer
    Public VchType As String
    Private EditMode As Boolean
    Private RefID As Integer
    Private blnBind As Boolean
    ''' <summary>
    ''' The BindingSource and DataTable are created with the form instance, so they are never
    ''' Nothing unless reassigned.
    ''' </summary>
    Private bs As New BindingSource
    Private dt As New DataTable
    Private RowIndex As Integer
    ''' <summary>
    ''' Starts as an empty string rather than Nothing.
    ''' </summary>
    Private PartyGSTIN As String = ""
End Class
