''' <summary>
''' Collects a date range and a type, then opens frmAccountsDisplay inside the same MDI parent to
''' show the financial report named by Display. LoadWindow must set Display before the form loads,
''' because Load picks the caption from it and Save passes it to the permission check. Both date
''' pickers are limited to FyStartDate through FyEndDate, and the end date starts at LoginDate.
''' </summary>
Public Class frmFinanceReport
    Dim Display As String
    Private Sub btnSave_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnSave.Click

        ' The permission is looked up by the report name held in Display, not by a fixed form
        ' name.
        If CheckPermission(Display, 0, True) = False Then
            Exit Sub
        End If

        Dim r As New frmAccountsDisplay
        r.MdiParent = Me.MdiParent
        ' Each click opens a new display window, and the type is passed as the combo's text rather
        ' than its index.
        r.LoadAccWindow(Display, dtpFrom.Value, dtpTo.Value, cboType.Text)
        r.Show()
        r.Activate()

    End Sub

    Sub LoadWindow(ByVal _Display As String)
        Display = _Display
    End Sub

    Private Sub btnClose_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnClose.Click
        Me.Close()
    End Sub

    Private Sub frmFinanceReport_Activated(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Activated
        cboType.Focus()
    End Sub

    Private Sub frmFinanceReport_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles Me.KeyDown
        ' F5 follows the same path as the button, including the permission check.
        If e.KeyCode = Keys.F5 Then
            btnSave_Click(sender, e)
        End If
        If e.KeyCode = Keys.Escape Then
            Me.Close()
        End If
    End Sub

    Private Sub frmFinanceReport_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Load
        ' Index 1 is selected by default, so the combo must hold at least two items or this line
        ' throws.
        cboType.SelectedIndex = 1
        ' A DateTimePicker rejects a Value outside its current MinDate–MaxDate range, so the order
        ' of Value and bound assignments in these lines matters.
        dtpFrom.Value = FyStartDate
        dtpFrom.MinDate = FyStartDate
        dtpFrom.MaxDate = FyEndDate
        dtpTo.MinDate = FyStartDate
        dtpTo.Value = LoginDate
        dtpTo.MaxDate = FyEndDate

        ' Any other Display value leaves the caption set in the designer.
        If Display = "BalanceSheet" Then
            Me.Text = "Balance Sheet"
        End If
        If Display = "ProfitLoss" Then
            Me.Text = "Profit & Loss Account"
        End If
        If Display = "TrialBalance" Then
            Me.Text = "Trial Balance"
        End If
    End Sub

    Private Sub frmFinanceReport_Resize(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Resize
        Me.Left = (frmMain.Size.Width / 2) - (Me.Size.Width / 2) - 7
        Me.Top = (frmMain.Size.Height / 2) - (Me.Size.Height / 2) - 70
    End Sub

    ''' <summary>
    ''' Despite its name, this handler is bound to cboType.
    ''' </summary>
    Private Sub cboBaseGroup_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles cboType.KeyDown
        SetFocus(e)
    End Sub

    Private Sub dtpFrom_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles dtpFrom.KeyDown
        SetFocus(e)
    End Sub

    Private Sub dtpTo_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles dtpTo.KeyDown
        SetFocus(e)
    End Sub


End Class
