''' <summary>
''' A voucher report window where the user picks a voucher type, a salesman or all salesmen, and a
''' date range limited to the financial year. Show, or F5, builds a SQL query over vouchers of that
''' type in the range and passes it to a new frmReports child window for display. Load fills the
''' pickers and selects a tree node before Show can run, because Show reads that node's name. Key
''' presses on the controls go to SetFocus, Escape closes the form, and Resize keeps it centred over
''' frmMain.
''' </summary>
Public Class frmVoucherReport

    Private Sub btnShow_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnShow.Click

        ' Returns before any report window is created when CheckPermission returns False for
        ' "VoucherReport".
        If CheckPermission("VoucherReport", 0, True) = False Then Exit Sub

        Dim strSQL As String = ""
        Dim strTitle As String
        Dim strFilter As String
        Dim dateFrom As Date = dtpFrom.Value.Date
        Dim dateTo As Date = dtpTo.Value.Date

        ' Moves the end date to 23:59:59 so that BETWEEN includes vouchers timed during the last
        ' day; picking 31 Mar gives 31 Mar 23:59:59.
        dateTo = dateTo.AddHours(23)
        dateTo = dateTo.AddMinutes(59)
        dateTo = dateTo.AddSeconds(59)

        Dim wnd As New frmReports
        Try
            With trvMain
                ' Only the "DayBookSalesMan" node builds a report, and every other selection does
                ' nothing.
                Select Case .SelectedNode.Name
                    Case "DayBookSalesMan"

                        '------------------- Sales Man Wise ----------------------
                        '---------------------------------------------------------------

                        If cboSalesMan.Text = "<ALL>" Then

                            ' An empty filter leaves the query covering every salesman.
                            strFilter = ""
                            strTitle = "Voucher Report - SalesMan Wise [<ALL>]" & " From [" & dtpFrom.Text & "] To [" & dtpTo.Text & "]"
                        Else

                            ' Index 0 holds the plain "<ALL>" string inserted in Load, so this
                            ' cast is reached only for items that FillItemData added.
                            strFilter = " AND [SalesManID] = " & CType(cboSalesMan.SelectedItem, ValueDescriptionPair).Value
                            strTitle = "Voucher Report - SalesMan Wise" & " From [" & dtpFrom.Text & "] To [" & dtpTo.Text & "]"
                        End If

                        '----------------------- Receipt / Payment---------------------------
                        If (cboVchType.Text = "Receipt") Or (cboVchType.Text = "Payment") Then

                            ' Receipt and Payment vouchers come from tblAccountsVoucher. The
                            ' invariant-culture yyyyMMdd format keeps the date literals
                            ' independent of the machine's regional settings.
                            strSQL = "SELECT [VchID],[VchDate],[VchNo],[VchType],[Amount],[SalesMan],[Narration]" & _
                                    " FROM [tblAccountsVoucher] WHERE [VchType]='" & cboVchType.Text & _
                                    "' AND [VchDate] BETWEEN '" & dateFrom.ToString("yyyyMMdd HH:mm:ss", System.Globalization.CultureInfo.InvariantCulture) & "' AND '" & dateTo.ToString("yyyyMMdd HH:mm:ss", System.Globalization.CultureInfo.InvariantCulture) & "'" & strFilter & _
                                    " ORDER BY [VchDate],[VchNo]"

                            wnd.grd.Column(1).Visible = False
                            wnd.SetWindow("VchRP", cboVchType.Text)

                        End If
                        '-------------------------------------------------------------------

                        '-------------------- Journal / Contra -----------------------------
                        If (cboVchType.Text = "Journal") Or (cboVchType.Text = "Contra") Then

                            ' Journal and Contra read tblJournal with the same column list and
                            ' range, so the grid gets the same layout for either table.
                            strSQL = "SELECT [VchID],[VchDate],[VchNo],[VchType],[Amount],[SalesMan],[Narration]" & _
                                    " FROM [tblJournal] WHERE [VchType]='" & cboVchType.Text & _
                                    "' AND [VchDate] BETWEEN '" & dateFrom.ToString("yyyyMMdd HH:mm:ss", System.Globalization.CultureInfo.InvariantCulture) & "' AND '" & dateTo.ToString("yyyyMMdd HH:mm:ss", System.Globalization.CultureInfo.InvariantCulture) & "'" & strFilter & _
                                    " ORDER BY [VchDate],[VchNo]"

                            wnd.grd.Column(1).Visible = False
                            wnd.SetWindow("VchJC", cboVchType.Text)

                        End If
                        '-------------------------------------------------------------------

                        wnd.MdiParent = frmMain
                        ' The window is shown and activated before LoadWindow receives the query
                        ' and title.
                        wnd.Show()
                        wnd.Activate()

                        wnd.LoadWindow(strSQL, strTitle, "7", "")
                    Case Else

                End Select
            End With
        Catch ex As Exception
            ' Any exception, including one from the query, is shown as a message, and a report
            ' window already shown stays open.
            MsgBox(ex.Message, MsgBoxStyle.Information)
        End Try
    End Sub

    Private Sub frmReceiptPaymentReport_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Load

        cboVchType.SelectedIndex = 0
        FillItemData(cboSalesMan, "SELECT [EmpID],[EmpCode] FROM [tblEmployeeMaster] WHERE [Designation]='SALES MAN'", False)
        ' Inserted after the fill so "<ALL>" sits at index 0 and is selected by default.
        cboSalesMan.Items.Insert(0, "<ALL>")
        cboSalesMan.SelectedIndex = 0
        trvMain.ExpandAll()

        ' Defaults to the span from the start of the financial year to the login date, then both
        ' pickers are bounded to the financial year.
        dtpFrom.Value = FyStartDate
        dtpTo.Value = LoginDate

        dtpFrom.MinDate = FyStartDate
        dtpFrom.MaxDate = FyEndDate
        dtpTo.MinDate = FyStartDate
        dtpTo.MaxDate = FyEndDate

        ' Selects the first child of the first root node. Without any selection, SelectedNode
        ' would be Nothing, and Show would end in the Catch message.
        trvMain.SelectedNode = trvMain.Nodes(0).Nodes(0)
    End Sub

    Private Sub trvMain_AfterSelect(ByVal sender As Object, ByVal e As System.Windows.Forms.TreeViewEventArgs) Handles trvMain.AfterSelect

    End Sub

    Private Sub btnClose_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnClose.Click
        Me.Close()

    End Sub

    Private Sub frmSalesReport_Resize(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Resize
        ' Recentres the form within frmMain's size on every resize, shifted up and left by fixed
        ' offsets.
        Me.Left = CInt(frmMain.Size.Width / 2 - Me.Size.Width / 2 - 7)
        Me.Top = CInt(frmMain.Size.Height / 2 - Me.Size.Height / 2 - 42)
    End Sub

    Private Sub cboSalesMan_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles cboSalesMan.KeyDown
        ' Each control's KeyDown passes the event to SetFocus.
        SetFocus(e)
    End Sub

    Private Sub dtpFrom_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles dtpFrom.KeyDown
        SetFocus(e)
    End Sub

    Private Sub dtpTo_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles dtpTo.KeyDown
        SetFocus(e)
    End Sub

    Private Sub trvMain_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles trvMain.KeyDown
        SetFocus(e)
    End Sub

    Private Sub cboVchType_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles cboVchType.KeyDown
        SetFocus(e)
    End Sub

    Private Sub frmReceiptPaymentReport_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles Me.KeyDown
        If e.KeyCode = Keys.Escape Then Me.Close()
        ' F5 reruns the Show handler, including its permission check.
        If e.KeyCode = Keys.F5 Then btnShow_Click(sender, e)
    End Sub

End Class
