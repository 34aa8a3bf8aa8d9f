' Declares more controls for the sales form and handles its closing and keyboard shortcuts. Escape
' and the window's own close both pass through the closing handler. That handler blocks the close
' while Hold is set and can ask for confirmation before it calls SaveWindow. F2 starts BillSave
' only while Savings is false.
Imports System.Data.SqlClient
Imports System.Security.Cryptography
Imports BarcodeLib.Barcode
Imports FlexCell
Imports System.Management
Partial Public Class frmFullPOS
    Inherits System.Windows.Forms.Form

    Public WithEvents txtExtraCharge As System.Windows.Forms.TextBox
    Public WithEvents cboPriceList As System.Windows.Forms.ComboBox
    Public WithEvents dtpDate As System.Windows.Forms.DateTimePicker
    Public WithEvents lblNOP As System.Windows.Forms.Label
    Public WithEvents txtNOP As System.Windows.Forms.TextBox
    Public WithEvents Label16 As System.Windows.Forms.Label
    Public WithEvents cboKOTCopy As System.Windows.Forms.ComboBox
    Public WithEvents txtTableList As System.Windows.Forms.TextBox
    Public WithEvents txtMobileNo As System.Windows.Forms.TextBox
    Public WithEvents txtAddress As System.Windows.Forms.TextBox
    Public WithEvents lblTokenNo As System.Windows.Forms.Label
    Public WithEvents lblPayMethod As System.Windows.Forms.Label
    Public WithEvents lblUPIAmount As System.Windows.Forms.Label
    Public WithEvents txtOrderList As System.Windows.Forms.TextBox
    Public WithEvents Label17 As System.Windows.Forms.Label
    Public WithEvents txtDeliveryCharge As System.Windows.Forms.TextBox
    Public WithEvents txtPartyGSTIN As System.Windows.Forms.TextBox
    Public WithEvents txtServiceChargePer As System.Windows.Forms.TextBox
    Public WithEvents Label18 As System.Windows.Forms.Label
    Public WithEvents txtServiceCharge As System.Windows.Forms.TextBox
    Private WithEvents btnC As System.Windows.Forms.Button
    Public WithEvents btnPKPrintDesign As System.Windows.Forms.Button
    Public WithEvents cboPKPrintScheme As System.Windows.Forms.ComboBox
    Public WithEvents lblTakeAway As System.Windows.Forms.Label
    Private WithEvents btnKeyboard As System.Windows.Forms.Button
    Private WithEvents btnCalculator As System.Windows.Forms.Button
    Public WithEvents cboCostCenter As System.Windows.Forms.ComboBox
    Public WithEvents Label3 As System.Windows.Forms.Label
    Public WithEvents cboFDS As System.Windows.Forms.ComboBox

    Private Sub frmSales_FormClosing(sender As Object, e As System.Windows.Forms.FormClosingEventArgs) Handles Me.FormClosing
        If Hold = True Then

            ' Setting Cancel keeps the form open, and Exit Sub then skips both the confirmation
            ' prompt and SaveWindow.
            e.Cancel = True
            MsgBox("Window is on Hold")
            Exit Sub
        End If

        ' The prompt appears only when the grid has more than two rows and EditMode is false; for
        ' example, Rows = 3 asks, while Rows = 2 closes without asking.
        If grd.Rows > 2 And EditMode = False Then
            If MessageBox.Show("do you want to close this window", "Sales", MessageBoxButtons.YesNo) = Windows.Forms.DialogResult.No Then
                ' Answering No cancels the close before SaveWindow runs, so the window's state is
                ' not saved.
                e.Cancel = True
                Exit Sub
            End If
        End If

        ' This runs only for a close that was not cancelled, whether or not the prompt was shown.
        Call SaveWindow()
    End Sub

    Private Sub frmSales_KeyDown(sender As Object, e As System.Windows.Forms.KeyEventArgs) Handles Me.KeyDown
        If e.KeyCode = Keys.F2 Then
            If Savings = False Then
                Call BillSave()
            End If
        End If

        If e.KeyCode = Keys.Escape Then
            ' Close raises FormClosing, so Escape is still subject to the Hold check and the
            ' confirmation prompt.
            Me.Close()
        End If
    End Sub

End Class
