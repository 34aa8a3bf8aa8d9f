Imports System.Drawing.Printing
Imports System.Data.SqlClient

<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Public Class frmLaserPrint
    Inherits System.Windows.Forms.Form

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    ''' <summary>
    ''' Each column field is WithEvents, so any handler in this class that names it in a Handles
    ''' clause attaches when the field is assigned, and reassigning the field detaches handlers from
    ''' the old column.
    ''' </summary>
    Friend WithEvents SlNo As DataGridViewTextBoxColumn
    Friend WithEvents ItemCode As DataGridViewTextBoxColumn
    Friend WithEvents ItemName As DataGridViewTextBoxColumn
    Friend WithEvents HSNCode As DataGridViewTextBoxColumn
    Friend WithEvents Qty As DataGridViewTextBoxColumn
    Friend WithEvents Free As DataGridViewTextBoxColumn
    Friend WithEvents Rate As DataGridViewTextBoxColumn
    Friend WithEvents MRP As DataGridViewTextBoxColumn
    Friend WithEvents GrossAmt As DataGridViewTextBoxColumn
    Friend WithEvents DisPer As DataGridViewTextBoxColumn
    Friend WithEvents DisAmt As DataGridViewTextBoxColumn
    Friend WithEvents Amount As DataGridViewTextBoxColumn
    Friend WithEvents TaxableAmt As DataGridViewTextBoxColumn
    Friend WithEvents NonTaxable As DataGridViewTextBoxColumn
    Friend WithEvents CGSTPer As DataGridViewTextBoxColumn
    Friend WithEvents CGSTAmt As DataGridViewTextBoxColumn
    Friend WithEvents SGSTPer As DataGridViewTextBoxColumn
    Friend WithEvents SGSTAmt As DataGridViewTextBoxColumn
    Friend WithEvents IGSTPer As DataGridViewTextBoxColumn
    Friend WithEvents IGSTAmt As DataGridViewTextBoxColumn
    Friend WithEvents CessPer As DataGridViewTextBoxColumn
    Friend WithEvents CessAmt As DataGridViewTextBoxColumn
    Friend WithEvents TaxAmt As DataGridViewTextBoxColumn
    Friend WithEvents NetAmt As DataGridViewTextBoxColumn
    ''' <summary>
    ''' The PictureBox fields are declared out of numeric order (Box4 before Box3, Box7 before
    ''' Box6), which does not affect behaviour because field order sets neither layout nor tab
    ''' order.
    ''' </summary>
    Friend WithEvents Box1 As PictureBox
    Friend WithEvents Box2 As PictureBox
    Friend WithEvents Box4 As PictureBox
    Friend WithEvents Box3 As PictureBox
    Friend WithEvents Box5 As PictureBox
    Friend WithEvents Box7 As PictureBox
    Friend WithEvents Box6 As PictureBox
    ''' <summary>
    ''' Being WithEvents, both check boxes can have their events bound through Handles clauses in
    ''' any part of this partial class.
    ''' </summary>
    Friend WithEvents chkVerticalLine As CheckBox
    Friend WithEvents chkFooterLine As CheckBox

    ''' <summary>
    ''' Dim at class level makes these Private instance fields that start as Nothing; a value one
    ''' method leaves here stays visible to later calls until overwritten.
    ''' </summary>
    Dim Ctrl As Control
    Dim pbBox As PictureBox
    ''' <summary>
    ''' Because this is typed As Object, member calls through it are late-bound. A wrong member name
    ''' or a mismatched argument compiles but fails only at run time.
    ''' </summary>
    Dim frm As Object

End Class
