' Designer-generated part of a stock journal form: the constructor builds the controls, and
' Dispose releases the designer's component container before the base form's own cleanup. It also
' declares the tab pages and button, a block of named positional index constants, and per-instance
' fields for edit state, rates, a binding source and a data table.
Imports System.Data.SqlClient
<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Public Class frmStockJournal
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' InitializeComponent must run first so every control field is set before any other code
    ''' touches it.
    ''' </summary>
    Public Sub New()
        InitializeComponent()
    End Sub

    'Form overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        ' Finally guarantees the base form is disposed even if releasing components throws.
        Try
            ' Components are released only on an explicit Dispose call, not from the finalizer
            ' path, and only if the designer created the container.
            If disposing AndAlso components IsNot Nothing Then
                components.Dispose()
            End If
        Finally
            MyBase.Dispose(disposing)
        End Try
    End Sub

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    Friend WithEvents tabFooter As System.Windows.Forms.TabControl
    Friend WithEvents tabGeneral As System.Windows.Forms.TabPage
    Friend WithEvents tabSettings As System.Windows.Forms.TabPage
    Friend WithEvents btnRateAutoCal As System.Windows.Forms.Button

    ''' <summary>
    ''' Thirty consecutive zero-based indexes from 0 to 29, one per name; for example QtyIn = 6
    ''' refers to the seventh position.
    ''' </summary>
    Public Const SNo As Integer = 0, BId As Integer = 1, BCo As Integer = 2, _
                    IId As Integer = 3, ICo As Integer = 4, INa As Integer = 5, _
                    QtyIn As Integer = 6, QtyOut As Integer = 7, FreeIn As Integer = 8, _
                    FreeOut As Integer = 9, PRate As Integer = 10, CRat As Integer = 11, _
                    SRP As Integer = 12, SRate As Integer = 13, MEP As Integer = 14, _
                    MRP As Integer = 15, GroAmt As Integer = 16, DisPer As Integer = 17, _
                    DisAmt As Integer = 18, EXD As Integer = 19, Amt As Integer = 20, _
                    txbl As Integer = 21, Ntxbl As Integer = 22, TaxAmt As Integer = 23, _
                    NetAmt As Integer = 24, PInc As Integer = 25, SInc As Integer = 26, _
                    BCT As Integer = 27, Exp As Integer = 28, TPer As Integer = 29
    ''' <summary>
    ''' As a field initializer this runs before InitializeComponent in the constructor.
    ''' </summary>
    Dim obj As New clsdbConnect("")    'To use some Function from Class File
    Dim RowCount As Integer             'To Know the Rows count 
    Dim VchType As String
    Dim Qty As Integer
    Dim Free As Integer
    Dim Rate As Integer
    Dim TaxInc As Integer
    Dim EditMode As Boolean             'Know If Its Edit Mode or Not
    Dim RefID As Integer                'Hold the Editing Object ID
    Dim RatePerCal As Boolean
    Dim flgLoad As Boolean
    ''' <summary>
    ''' Both are created with the form, so they are never Nothing when first referenced.
    ''' </summary>
    Dim bs As New BindingSource
    Dim dt As New DataTable
    Dim RowIndex As Integer
    Dim PartyGSTIN As String = ""
End Class
