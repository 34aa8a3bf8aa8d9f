' Builds accounting reports in the FlexCell grid grd: trial balance, balance sheet, profit and
' loss, daybook, ledger and party statements, bill-wise lists, consolidated customer or supplier
' lists and group-wise ledger lists. A caller first sets the report kind through LoadWindow or
' LoadAccWindow, which fill the Display, DFrom, DTo and Tpe fields; the Load handler then
' dispatches on Display. The other Load methods are public entry points that fill the grid
' directly from queries run through obj. Most builders lay out headings, append rows by growing
' grd.Rows, tag rows to be totalled with "GROUP" in a hidden column, and then sum only the tagged
' rows. Print, preview and PDF export choose report titles from Display and the window caption.
Imports System.Data
Imports System.Drawing.Printing
Imports FlexCell

Public Class frmAccountsDisplay
    ''' <summary>
    ''' Data access object built with an empty string argument. Every query in this form goes
    ''' through its GetDataTable, which returns a DataTable, or its ExcuteSelectQuery, which returns
    ''' a DataSet whose first table is read.
    ''' </summary>
    Dim obj As New clsdbConnect("")

    ''' <summary>
    ''' Report selector compared against the literals "TrialBalance", "BalanceSheet", "Daybook",
    ''' "ProfitLoss", "Ledger", "Customer", "Supplier" and "SalesMan". Besides choosing the builder
    ''' and grid layout, it picks the report titles used by printing and PDF export and is the
    ''' default Excel file name.
    ''' </summary>
    Dim Display As String
    ''' <summary>
    ''' Date range for the daybook only. Starts at the financial year bounds, and Daybook overwrites
    ''' both values from the date pickers each time it runs, so the printed daybook title always
    ''' matches the last range shown.
    ''' </summary>
    Dim DateFrom As Date = FyStartDate
    Dim DateTo As Date = FyEndDate
    ''' <summary>
    ''' Date range used by the trial balance, profit and loss, balance sheet and GetPL queries and
    ''' titles. Defaults to the financial year and is replaced by LoadAccWindow.
    ''' </summary>
    Dim DFrom As Date = FyStartDate
    Dim DTo As Date = FyEndDate
    ''' <summary>
    ''' "Detail" makes the group reports add one "&gt;" ledger row under each group row; any other
    ''' value, including the default "Summary", shows group rows only.
    ''' </summary>
    Dim Tpe As String = "Summary"
    ''' <summary>
    ''' Set by LoadAccounts and LoadAccountsAll to the kind of statement that was loaded.
    ''' </summary>
    Dim Report As String

    ''' <summary>
    ''' Escape closes the report window.
    ''' </summary>
    Private Sub frmAccountsDisplay_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles Me.KeyDown
        If e.KeyCode = Keys.Escape Then
            Me.Close()
        End If
    End Sub

    ''' <summary>
    ''' The pickers are bounded to the financial year and default to the login date. They are set
    ''' before the dispatch below because Daybook reads its range from them. dtpTo.Value is assigned
    ''' after its MinDate and before its MaxDate.
    ''' </summary>
    Private Sub frmAccountsDisplay_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        dtpFrom.Value = FyStartDate
        dtpFrom.Value = LoginDate
        dtpFrom.MinDate = FyStartDate
        dtpFrom.MaxDate = FyEndDate
        dtpTo.MinDate = FyStartDate
        dtpTo.Value = LoginDate
        dtpTo.MaxDate = FyEndDate

        ' Display must already be set through LoadWindow or LoadAccWindow when the form loads; a
        ' value not listed here builds nothing at load time, which is how the Load methods further
        ' down fill the grid themselves instead.
        If Display = "TrialBalance" Then
            TrialBalance()
        ElseIf Display = "BalanceSheet" Then
            BalanceSheet()
        ElseIf Display = "Daybook" Then
            ' The daybook is the only report that shows the range pickers and the Show button, so
            ' the user can pick a new range and rebuild it through btnShow_Click.
            Daybook()
            lblFrom.Visible = True
            lblTo.Visible = True
            dtpFrom.Visible = True
            dtpTo.Visible = True
            btnShow.Visible = True
        ElseIf Display = "ProfitLoss" Then
            ProfitLoss()
        End If

    End Sub
    ''' <summary>
    ''' Sets only the report kind; the dates stay at the financial year defaults and Tpe stays
    ''' "Summary".
    ''' </summary>
    Public Sub LoadWindow(ByVal _Display As String)
        Display = _Display
    End Sub
    ''' <summary>
    ''' Sets report kind, date range and detail mode together. It must be called before the form is
    ''' shown so that the Load handler and the builders see these values.
    ''' </summary>
    Public Sub LoadAccWindow(ByVal _Display As String, ByVal _DFrom As Date, ByVal _DTo As Date, ByVal _Tpe As String)
        Display = _Display
        DFrom = _DFrom
        DTo = _DTo
        Tpe = _Tpe
    End Sub

    ''' <summary>
    ''' Prepares the grid for the current Display. For the trial balance, profit and loss and
    ''' balance sheet it deletes every data row and rebuilds a header block: rows 1-2 merged for the
    ''' company name, rows 3-4 merged for the title, row 5 holding column captions with double
    ''' borders, so data begins at row 6. The daybook only sets captions in fixed row 0, because
    ''' Daybook clears the rows itself. Columns are locked at the end so the report cells cannot be
    ''' edited.
    ''' </summary>
    Public Sub SetWindow()
        If Display = "TrialBalance" Then
            Text = "TRIAL BALANCE FROM [" & DFrom.ToString("dd-MMM-yyyy") & "] TO [" & DTo.ToString("dd-MMM-yyyy") & "]"
            ' Six columns: particulars, debit, credit, a hidden column 4, and hidden column 5 that
            ' holds the "GROUP" tag TrialBalance uses to decide which rows are summed.
            grd.Cols = 6
            grd.Column(5).Visible = False
            grd.Column(1).Width = 250
            grd.Column(2).Alignment = AlignmentEnum.TopRight
            grd.Column(3).Alignment = AlignmentEnum.TopRight
            ' Deleting from the last row upward keeps the indexes of the rows not yet deleted from
            ' shifting; row 0, the fixed header, is never touched.
            For i = grd.Rows - 1 To 1 Step -1
                grd.Row(i).Delete()
            Next

            ' Six rows means rows 0 to 5, so the first row a builder appends becomes row 6.
            grd.Rows = 6

            ' Columns 1-4 of rows 1-2 become one cell for the company name, and rows 3-4 one cell
            ' for the period title.
            grd.Range(1, 1, 2, 4).Merge()
            grd.Range(3, 1, 4, 4).Merge()

            grd.Cell(5, 1).Text = "Particulars"
            grd.Cell(5, 2).Text = "Debit"
            grd.Cell(5, 3).Text = "Credit"
            grd.Column(4).Visible = False
            grd.Cell(5, 5).Text = "TYPE"

            grd.Cell(5, 1).FontBold = True
            grd.Cell(5, 2).FontBold = True
            grd.Cell(5, 3).FontBold = True

            grd.Cell(5, 1).Border(EdgeEnum.Bottom) = LineStyleEnum.Double
            grd.Cell(5, 2).Border(EdgeEnum.Bottom) = LineStyleEnum.Double
            grd.Cell(5, 3).Border(EdgeEnum.Bottom) = LineStyleEnum.Double

            grd.Cell(5, 1).Border(EdgeEnum.Top) = LineStyleEnum.Double
            grd.Cell(5, 2).Border(EdgeEnum.Top) = LineStyleEnum.Double
            grd.Cell(5, 3).Border(EdgeEnum.Top) = LineStyleEnum.Double

            grd.Cell(1, 1).Text = GCompanyName
            grd.Cell(1, 1).Font = New Font("Georgia", 18, FontStyle.Bold)
            grd.Cell(3, 1).Text = "TRIAL BALANCE FROM [" & DFrom.ToString("dd-MMM-yyyy") & "] TO [" & DTo.ToString("dd-MMM-yyyy") & "]"
            grd.Cell(3, 1).Font = New Font("Times New Roman", 12, FontStyle.Bold)

            grd.Cell(1, 1).Alignment = AlignmentEnum.CenterAlways
            grd.Cell(3, 1).Alignment = AlignmentEnum.CenterAlways

            ' Locks columns 1 to Cols-1 so the finished report is read-only.
            For j As Integer = 1 To grd.Cols - 1
                grd.Column(j).Locked = True
            Next
        ElseIf Display = "Daybook" Then
            ' Nine columns with captions in fixed row 0: date, particulars, type, voucher number,
            ' debit, credit and balance; no header block is built for the daybook.
            Text = "Daybook From [" & DateFrom.ToString("dd-MMM-yyyy") & "] To [" & DateTo.ToString("dd-MMM-yyyy") & "]"
            grd.Cols = 9
            grd.Cell(0, 1).Text = "Date"
            grd.Cell(0, 2).Text = "Particulars"
            grd.Cell(0, 3).Text = "TrType"
            grd.Cell(0, 4).Text = "VchNo"
            grd.Cell(0, 5).Text = "Debit"
            grd.Cell(0, 6).Text = "Credit"
            grd.Cell(0, 7).Text = "Balance"

            grd.Column(2).Width = 250
            grd.Column(5).Alignment = AlignmentEnum.TopRight
            grd.Column(6).Alignment = AlignmentEnum.TopRight
            grd.Column(7).Alignment = AlignmentEnum.TopRight
        ElseIf Display = "ProfitLoss" Then
            Text = "PROFIT & LOSS ACCOUNT FROM [" & DFrom.ToString("dd-MMM-yyyy") & "] TO [" & DTo.ToString("dd-MMM-yyyy") & "]"
            ' Two-sided layout: expense side in columns 1-2 and income side in columns 3-4. Hidden
            ' column 6 tags left-side rows and hidden column 7 tags right-side rows with "GROUP",
            ' which is how ProfitLoss totals each side separately.
            grd.Cols = 8
            grd.Column(6).Visible = False
            grd.Column(7).Visible = False
            grd.Column(5).Visible = False

            grd.Column(1).Width = 200
            grd.Column(3).Width = 200
            grd.Column(2).Alignment = AlignmentEnum.TopRight
            grd.Column(4).Alignment = AlignmentEnum.TopRight
            ' Same bottom-up clearing and six-row header block as the trial balance, so data rows
            ' for this report also start at row 6.
            For i = grd.Rows - 1 To 1 Step -1
                grd.Row(i).Delete()
            Next

            grd.Rows = 6

            grd.Range(1, 1, 2, 4).Merge()
            grd.Range(3, 1, 4, 4).Merge()

            grd.Cell(5, 1).Text = "Particulars"
            grd.Cell(5, 1).Alignment = AlignmentEnum.CenterAlways
            grd.Cell(5, 2).Text = "Amount"
            grd.Cell(5, 3).Text = "Particulars"
            grd.Cell(5, 3).Alignment = AlignmentEnum.CenterAlways
            grd.Cell(5, 4).Text = "Amount"

            grd.Cell(5, 1).FontBold = True
            grd.Cell(5, 2).FontBold = True
            grd.Cell(5, 3).FontBold = True
            grd.Cell(5, 4).FontBold = True

            grd.Cell(5, 1).Border(EdgeEnum.Bottom) = LineStyleEnum.Double
            grd.Cell(5, 2).Border(EdgeEnum.Bottom) = LineStyleEnum.Double
            grd.Cell(5, 3).Border(EdgeEnum.Bottom) = LineStyleEnum.Double
            grd.Cell(5, 4).Border(EdgeEnum.Bottom) = LineStyleEnum.Double

            grd.Cell(5, 1).Border(EdgeEnum.Top) = LineStyleEnum.Double
            grd.Cell(5, 2).Border(EdgeEnum.Top) = LineStyleEnum.Double
            grd.Cell(5, 3).Border(EdgeEnum.Top) = LineStyleEnum.Double
            grd.Cell(5, 4).Border(EdgeEnum.Top) = LineStyleEnum.Double

            grd.Cell(1, 1).Text = GCompanyName
            grd.Cell(1, 1).Font = New Font("Georgia", 18, FontStyle.Bold)
            grd.Cell(3, 1).Text = "PROFIT & LOSS ACCOUNT FROM [" & DFrom.ToString("dd-MMM-yyyy") & "] TO [" & DTo.ToString("dd-MMM-yyyy") & "]"
            grd.Cell(3, 1).Font = New Font("Times New Roman", 12, FontStyle.Bold)

            grd.Cell(1, 1).Alignment = AlignmentEnum.CenterAlways
            grd.Cell(3, 1).Alignment = AlignmentEnum.CenterAlways

            For j As Integer = 1 To grd.Cols - 1
                grd.Column(j).Locked = True
            Next
        ElseIf Display = "BalanceSheet" Then
            Text = "BALANCE SHEET FROM [" & DFrom.ToString("dd-MMM-yyyy") & "] TO [" & DTo.ToString("dd-MMM-yyyy") & "]"
            ' Liabilities in columns 1-2 and assets in columns 3-4. Hidden columns 6 and 7 carry
            ' the "GROUP" tags for each side and get the captions "TYPEL" and "TYPEA" in row 0;
            ' column 5 is hidden as well.
            grd.Cols = 8
            grd.Column(6).Visible = False
            grd.Column(7).Visible = False

            grd.Column(1).Width = 220
            grd.Column(3).Width = 220
            grd.Column(2).Alignment = AlignmentEnum.TopRight
            grd.Column(4).Alignment = AlignmentEnum.TopRight
            ' Clears old rows bottom-up before rebuilding the six-row header block, so calling
            ' BalanceSheet twice does not stack two reports.
            For i = grd.Rows - 1 To 1 Step -1
                grd.Row(i).Delete()
            Next

            grd.Rows = 6

            grd.Range(1, 1, 2, 4).Merge()
            grd.Range(3, 1, 4, 4).Merge()

            grd.Cell(5, 1).Text = "Liabilities"
            grd.Cell(5, 1).Alignment = AlignmentEnum.CenterAlways
            grd.Cell(5, 2).Text = "Amount"
            grd.Cell(5, 3).Text = "Assets"
            grd.Cell(5, 3).Alignment = AlignmentEnum.CenterAlways
            grd.Cell(5, 4).Text = "Amount"
            grd.Cell(0, 6).Text = "TYPEL"
            grd.Cell(0, 7).Text = "TYPEA"
            grd.Column(5).Visible = False

            grd.Cell(5, 1).FontBold = True
            grd.Cell(5, 2).FontBold = True
            grd.Cell(5, 3).FontBold = True
            grd.Cell(5, 4).FontBold = True

            grd.Cell(5, 1).Border(EdgeEnum.Bottom) = LineStyleEnum.Double
            grd.Cell(5, 2).Border(EdgeEnum.Bottom) = LineStyleEnum.Double
            grd.Cell(5, 3).Border(EdgeEnum.Bottom) = LineStyleEnum.Double
            grd.Cell(5, 4).Border(EdgeEnum.Bottom) = LineStyleEnum.Double

            grd.Cell(5, 1).Border(EdgeEnum.Top) = LineStyleEnum.Double
            grd.Cell(5, 2).Border(EdgeEnum.Top) = LineStyleEnum.Double
            grd.Cell(5, 3).Border(EdgeEnum.Top) = LineStyleEnum.Double
            grd.Cell(5, 4).Border(EdgeEnum.Top) = LineStyleEnum.Double

            grd.Cell(1, 1).Text = GCompanyName
            grd.Cell(1, 1).Font = New Font("Georgia", 18, FontStyle.Bold)
            grd.Cell(3, 1).Text = "BALANCE SHEET FROM [" & DFrom.ToString("dd-MMM-yyyy") & "] TO [" & DTo.ToString("dd-MMM-yyyy") & "]"
            grd.Cell(3, 1).Font = New Font("Times New Roman", 12, FontStyle.Bold)

            grd.Cell(1, 1).Alignment = AlignmentEnum.CenterAlways
            grd.Cell(3, 1).Alignment = AlignmentEnum.CenterAlways

            For j As Integer = 1 To grd.Cols - 1
                grd.Column(j).Locked = True
            Next
        End If
    End Sub

    ''' <summary>
    ''' Lists each account group with its balance for DFrom to DTo, optionally with its ledgers, and
    ''' then a total row. Balance is credits minus debits; a positive value goes to the Credit
    ''' column and a negative one to the Debit column as its absolute value. Example: AmountC sum
    ''' 500 and AmountD sum 800 give -300, shown as 300.00 under Debit.
    ''' </summary>
    Public Sub TrialBalance()
        Try
            Dim Rows As Integer = grd.Rows
            ' Groups are reached through the ledger in DrLID only. The dates are concatenated in
            ' their default string form, so the query text depends on the current culture's date
            ' format.
            Dim qry As String = "SELECT [tblAccountGroup].[AccountGroupID],[tblAccountGroup].[AccountGroup],SUM([AmountC])-SUM([AmountD]) AS Balance FROM [tblAccounts],[tblLedger],[tblAccountGroup] " & _
                                  " WHERE [tblAccounts].[DrLID] = [tblLedger].[LedgerID] " & _
                                  " AND [tblLedger].[AccountGroupID]= [tblAccountGroup].[AccountGroupID] " & _
                                          " AND [tblAccounts].[TrDate] BETWEEN '" & DFrom & "' AND '" & DTo & "' GROUP BY [tblAccountGroup].[AccountGroup],[tblAccountGroup].[AccountGroupID]"

            ' SetWindow has to run before any rows are appended, because it deletes all data rows
            ' and rebuilds the header block that the appended rows follow.
            SetWindow()
            Dim ViewDetail As Boolean
            If Tpe = "Detail" Then ViewDetail = True
            Dim tblA As DataTable = obj.GetDataTable(qry)
            For Each dr In tblA.Rows
                ' Each group row is appended at the bottom and tagged "GROUP" in hidden column 5;
                ' ledger rows added below it carry no tag, so only group rows count toward the
                ' total.
                grd.Rows = grd.Rows + 1
                grd.Cell(grd.Rows - 1, 1).Text = dr("AccountGroup").ToString
                grd.Cell(grd.Rows - 1, 5).Text = "GROUP"
                Dim bal As Double = 0
                ' A null or empty balance stays 0, and a zero balance leaves both amount cells
                ' blank.
                If Not String.IsNullOrEmpty(dr("Balance").ToString) Then
                    bal = Val(dr("Balance"))
                End If
                If bal > 0 Then
                    grd.Cell(grd.Rows - 1, 3).Text = Math.Abs(bal).ToString("0.00")
                ElseIf bal < 0 Then
                    grd.Cell(grd.Rows - 1, 2).Text = Math.Abs(bal).ToString("0.00")
                End If
                If ViewDetail Then
                    ' Ledger-level version of the group query, limited to this group's
                    ' AccountGroupID and the same date range; it reuses qry because the group
                    ' query has already run.
                    qry = "SELECT [tblLedger].[LedgerName],SUM([AmountC])-SUM([AmountD]) AS Balance FROM [tblAccounts],[tblLedger] WHERE [tblAccounts].[DrLID] = [tblLedger].[LedgerID] " & _
                                  " AND [tblLedger].[AccountGroupID]=" & dr("AccountGroupID").ToString & " AND [tblAccounts].[TrDate] BETWEEN '" & DFrom & "' AND '" & DTo & "' GROUP BY [tblLedger].[LedgerName]"
                    Dim tblDB As DataTable = obj.GetDataTable(qry)
                    For Each drDB In tblDB.Rows
                        grd.Rows = grd.Rows + 1
                        ' The ">" prefix marks a ledger row under its group; its amounts follow
                        ' the same sign rule as the group row.
                        grd.Cell(grd.Rows - 1, 1).Text = ">" & drDB("LedgerName").ToString
                        Dim Tbal As Double = 0
                        If Not String.IsNullOrEmpty(drDB("Balance").ToString) Then
                            Tbal = Val(drDB("Balance"))

                        End If
                        If Tbal > 0 Then
                            grd.Cell(grd.Rows - 1, 3).Text = Math.Abs(Tbal).ToString("0.00")
                        ElseIf Tbal < 0 Then
                            grd.Cell(grd.Rows - 1, 2).Text = Math.Abs(Tbal).ToString("0.00")
                        End If
                    Next
                End If
            Next
            ' One blank spacer row, then the total row, which becomes the last row.
            grd.Rows = grd.Rows + 1
            grd.Rows = grd.Rows + 1
            grd.Cell(grd.Rows - 1, 1).Border(EdgeEnum.Top) = LineStyleEnum.Double
            grd.Cell(grd.Rows - 1, 2).Border(EdgeEnum.Top) = LineStyleEnum.Double
            grd.Cell(grd.Rows - 1, 3).Border(EdgeEnum.Top) = LineStyleEnum.Double

            ' Scans every row except the last one, the total row itself, and adds only "GROUP"
            ' rows. The running sum is kept as text in the total cells and re-read with Val on
            ' each pass. Example: group debits 300.00 and 150.00 leave 450 in the debit total
            ' cell.
            For i As Integer = 1 To grd.Rows - 2
                If grd.Cell(i, 5).Text = "GROUP" Then
                    grd.Cell(grd.Rows - 1, 2).Text = Val(grd.Cell(grd.Rows - 1, 2).Text) + Val(grd.Cell(i, 2).Text)
                End If
                If grd.Cell(i, 5).Text = "GROUP" Then
                    grd.Cell(grd.Rows - 1, 3).Text = Val(grd.Cell(grd.Rows - 1, 3).Text) + Val(grd.Cell(i, 3).Text)
                End If
            Next
            ' Re-formats the accumulated totals to two decimals, since the running sums were
            ' written as plain numbers.
            grd.Cell(grd.Rows - 1, 2).Text = Val(grd.Cell(grd.Rows - 1, 2).Text).ToString("0.00")
            grd.Cell(grd.Rows - 1, 2).FontBold = True

            grd.Cell(grd.Rows - 1, 3).Text = Val(grd.Cell(grd.Rows - 1, 3).Text).ToString("0.00")
            grd.Cell(grd.Rows - 1, 3).FontBold = True

            grd.Cell(grd.Rows - 1, 2).Border(EdgeEnum.Top) = LineStyleEnum.Thick
            grd.Cell(grd.Rows - 1, 3).Border(EdgeEnum.Top) = LineStyleEnum.Thick

            ' Leaves one empty row below the totals.
            grd.Rows = grd.Rows + 1
        Catch Ex As Exception
            ' Any failure is reported in a message box; rows already added stay in the grid.
            MsgBox(Ex.Message, MsgBoxStyle.Information)

        End Try

    End Sub

    ''' <summary>
    ''' Centres the window against frmMain's width and height, using frmMain's size only, not its
    ''' position, and subtracting fixed offsets from the result.
    ''' </summary>
    Private Sub frmAccountsDisplay_Resize(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Resize
        Me.Left = (frmMain.Size.Width / 2) - (Me.Size.Width / 2) - 7
        Me.Top = (frmMain.Size.Height / 2) - (Me.Size.Height / 2) - 42
    End Sub
    ''' <summary>
    ''' Fills a ledger statement (Display "Ledger") or a party statement (Customer, SalesMan,
    ''' Supplier) from Query, after putting opening balance rows from Query1 at the top. The
    ''' Display, DFrom and DTo parameters hide the fields of the same names, so the form's Display
    ''' field keeps whatever was set before; printing and export titles follow that field. Rows are
    ''' written from row 1, so no header block is used here.
    ''' </summary>
    Public Sub LoadAccounts(ByVal Query As String, ByVal Query1 As String, ByVal rptTitle As String, ByVal Display As String, ByVal DFrom As Date, ByVal DTo As Date, Optional ByVal clmnWidth As String = "", Optional ByVal Summary As Boolean = False)
        Try
            Me.Text = rptTitle
            Dim tbl As New DataSet
            Dim tb2 As DataTable

            ' The first table of Query's result must contain Date, VchType, VchNo, VchID and
            ' Narration, plus Particulars, Debit and Credit for a ledger or Amount and Paid for a
            ' party, and a Balance column that the opening rows fill.
            tbl = obj.ExcuteSelectQuery(Query)
            ' Lets the window repaint between the two queries.
            Application.DoEvents()

            tb2 = obj.GetDataTable(Query1)
            ' Each Query1 row becomes an opening row dated DFrom with VchType "Opening"; only the
            ' amount columns of the chosen layout are copied, and null values are left unset.
            For Each dr In tb2.Rows
                Dim dr1 As DataRow = tbl.Tables(0).NewRow
                dr1("Date") = DFrom
                dr1("VchType") = "Opening"
                If Display = "Ledger" Then
                    ' In summary mode the Particulars column is hidden, so the opening text is not
                    ' set.
                    If Summary = False Then dr1("Particulars") = "Opening Balance"
                    If Not IsDBNull(dr("Debit")) Then dr1("Debit") = dr("Debit")
                    If Not IsDBNull(dr("Credit")) Then dr1("Credit") = dr("Credit")
                Else
                    If Not IsDBNull(dr("Amount")) Then dr1("Amount") = dr("Amount")
                    If Not IsDBNull(dr("Paid")) Then dr1("Paid") = dr("Paid")
                End If

                If Not IsDBNull(dr("Balance")) Then dr1("Balance") = dr("Balance")
                ' The row is inserted at index 0 only when Balance is non-null and non-zero, so a
                ' zero opening balance adds no row. With several Query1 rows, each later one lands
                ' above the earlier ones.
                If Not IsDBNull(dr("Balance")) Then If Val(dr("Balance")) <> 0 Then tbl.Tables(0).Rows.InsertAt(dr1, 0)
            Next

            Dim dtBal As Double
            If Display = "Ledger" Then
                Report = "Ledger"
                ' Ten columns; column 8 holds the hidden voucher id and column 9 the narration.
                grd.Cols = 10
                grd.Cell(0, 1).Text = "Date"
                grd.Cell(0, 2).Text = "Particulars"
                grd.Cell(0, 3).Text = "VchType"
                grd.Cell(0, 4).Text = "VchNo"
                grd.Cell(0, 5).Text = "Debit"
                grd.Cell(0, 6).Text = "Credit"
                grd.Cell(0, 7).Text = "Balance"
                grd.Cell(0, 8).Text = "VchId"
                grd.Column(8).Visible = False
                grd.Cell(0, 9).Text = "Narration"
                grd.Column(9).Width = 200
                grd.Column(3).Width = 100
                grd.Column(5).Width = 100
                grd.Column(6).Width = 100
                grd.Column(7).Width = 100

                grd.Column(5).Alignment = AlignmentEnum.TopRight
                grd.Column(6).Alignment = AlignmentEnum.TopRight
                grd.Column(7).Alignment = AlignmentEnum.TopRight
                If Summary = True Then
                    grd.Column(2).Visible = False
                End If

                ' rNo starts at 1, right under the fixed header. Each entry is written into row
                ' rNo and the grid then grows by one, so after the loop the last row is empty and
                ' receives the border below.
                Dim rNo As Integer = 1
                For Each dr1 In tbl.Tables(0).Rows
                    grd.Cell(rNo, 1).Text = Convert.ToDateTime(dr1("Date")).ToString("dd-MMM-yyyy")
                    If Summary = False Then grd.Cell(rNo, 2).Text = dr1("Particulars").ToString
                    grd.Cell(rNo, 3).Text = dr1("VchType").ToString
                    grd.Cell(rNo, 4).Text = dr1("VchNo").ToString
                    ' Signs pick the column: a positive Debit goes to Debit, a negative Debit to
                    ' Credit, a positive Credit to Credit and a negative Credit to Debit, all as
                    ' absolute values. If two of these write the same cell, the later line wins.
                    If Val(dr1("Debit")) > 0 Then grd.Cell(rNo, 5).Text = Math.Abs(Val(dr1("Debit"))).ToString("0.00")
                    If Val(dr1("Debit")) < 0 Then grd.Cell(rNo, 6).Text = Math.Abs(Val(dr1("Debit"))).ToString("0.00")
                    If Val(dr1("Credit")) > 0 Then grd.Cell(rNo, 6).Text = Math.Abs(Val(dr1("Credit"))).ToString("0.00")
                    If Val(dr1("Credit")) < 0 Then grd.Cell(rNo, 5).Text = Math.Abs(Val(dr1("Credit"))).ToString("0.00")

                    ' Running balance built from the displayed cells: previous balance plus debit
                    ' minus credit, labelled "Dr" when positive and "Cr" when negative. Example:
                    ' debit 1000 then credit 400 gives 1000.00 Dr, then 600.00 Dr.
                    dtBal = dtBal + Val(grd.Cell(rNo, 5).Text) - Val(grd.Cell(rNo, 6).Text)
                    If dtBal < 0 Then
                        grd.Cell(rNo, 7).Text = Math.Abs(dtBal).ToString("0.00") & " Cr"
                    ElseIf dtBal > 0 Then
                        grd.Cell(rNo, 7).Text = Math.Abs(dtBal).ToString("0.00") & " Dr"
                    Else
                        grd.Cell(rNo, 7).Text = Math.Abs(dtBal).ToString("0.00")
                    End If

                    grd.Cell(rNo, 8).Text = dr1("VchID").ToString
                    grd.Cell(rNo, 9).Text = dr1("Narration").ToString
                    grd.Rows = grd.Rows + 1

                    rNo = rNo + 1
                Next
                ' Double bottom border on the empty row after the last entry, above the totals
                ' row.
                grd.Cell(grd.Rows - 1, 5).Border(EdgeEnum.Bottom) = LineStyleEnum.Double
                grd.Cell(grd.Rows - 1, 6).Border(EdgeEnum.Bottom) = LineStyleEnum.Double
                grd.Cell(grd.Rows - 1, 7).Border(EdgeEnum.Bottom) = LineStyleEnum.Double
                grd.Rows = grd.Rows + 1

                ' Totals are recomputed from the data rows with the same sign rule as the cells:
                ' CrSum collects what was shown in the Debit column and DrSum what was shown in
                ' the Credit column. Example: debit 1000 and credit 400 give "1000.00 Dr" in
                ' column 5, "400.00 Cr" in column 6 and a 600.00 Dr balance.
                Dim DrSum, CrSum As Double
                For Each dr1 In tbl.Tables(0).Rows
                    If Val(dr1("Debit")) > 0 Then CrSum = CrSum + Math.Abs(Val(dr1("Debit")))
                    If Val(dr1("Debit")) < 0 Then DrSum = DrSum + Math.Abs(Val(dr1("Debit")))
                    If Val(dr1("Credit")) > 0 Then DrSum = DrSum + Math.Abs(Val(dr1("Credit")))
                    If Val(dr1("Credit")) < 0 Then CrSum = CrSum + Math.Abs(Val(dr1("Credit")))


                Next
                ' Both sums are built from absolute values, so the Else branch is reached only for
                ' zero, which prints without a suffix.
                If CrSum > 0 Then
                    grd.Cell(grd.Rows - 1, 5).Text = CrSum.ToString("0.00") & " Dr"
                Else
                    grd.Cell(grd.Rows - 1, 5).Text = CrSum.ToString("0.00")
                End If
                grd.Cell(grd.Rows - 1, 5).FontBold = True

                If DrSum > 0 Then
                    grd.Cell(grd.Rows - 1, 6).Text = DrSum.ToString("0.00") & " Cr"
                Else
                    grd.Cell(grd.Rows - 1, 6).Text = DrSum.ToString("0.00")
                End If
                grd.Cell(grd.Rows - 1, 6).FontBold = True
                ' Closing balance is the Debit column total minus the Credit column total,
                ' labelled like the running balance.
                dtBal = CrSum - DrSum
                If dtBal < 0 Then
                    grd.Cell(grd.Rows - 1, 7).Text = Math.Abs(dtBal).ToString("0.00") & " Cr"
                ElseIf dtBal > 0 Then
                    grd.Cell(grd.Rows - 1, 7).Text = Math.Abs(dtBal).ToString("0.00") & " Dr"
                Else
                    grd.Cell(grd.Rows - 1, 7).Text = dtBal.ToString("0.00")
                End If
                grd.Cell(grd.Rows - 1, 7).FontBold = True

                ' One more row carrying double top borders closes the table under the totals.
                grd.Rows = grd.Rows + 1
                grd.Cell(grd.Rows - 1, 5).Border(EdgeEnum.Top) = LineStyleEnum.Double
                grd.Cell(grd.Rows - 1, 6).Border(EdgeEnum.Top) = LineStyleEnum.Double
                grd.Cell(grd.Rows - 1, 7).Border(EdgeEnum.Top) = LineStyleEnum.Double

            ElseIf Display = "Customer" Or Display = "SalesMan" Or Display = "Supplier" Then
                ' Party layout with nine columns; column 7 holds the hidden voucher id and column
                ' 8 the narration.
                grd.Cols = 9
                Report = Display
                grd.Cell(0, 1).Text = "Date"
                grd.Cell(0, 2).Text = "VchType"
                grd.Cell(0, 3).Text = "VchNo"
                grd.Cell(0, 4).Text = "Amount"
                grd.Cell(0, 5).Text = "Paid"
                grd.Cell(0, 6).Text = "Balance"
                grd.Cell(0, 7).Text = "VchID"
                grd.Cell(0, 8).Text = "Narration"
                grd.Column(7).Visible = False

                grd.Column(2).Width = 100
                grd.Column(8).Width = 200
                grd.Column(4).Width = 100
                grd.Column(5).Width = 100
                grd.Column(6).Width = 100

                grd.Column(4).Alignment = AlignmentEnum.TopRight
                grd.Column(5).Alignment = AlignmentEnum.TopRight
                grd.Column(6).Alignment = AlignmentEnum.TopRight

                ' Resets the running balance for the party statement.
                dtBal = 0
                Dim rNo As Integer = 1
                For Each dr1 In tbl.Tables(0).Rows
                    grd.Cell(rNo, 1).Text = Convert.ToDateTime(dr1("Date")).ToString("dd-MMM-yyyy")

                    grd.Cell(rNo, 2).Text = dr1("VchType").ToString
                    grd.Cell(rNo, 3).Text = dr1("VchNo").ToString
                    ' For a supplier, Amount and Paid swap columns: a positive Amount shows under
                    ' Paid and a negative one under Amount. Customers and salesmen use the direct
                    ' mapping. The same swap is applied to Paid below and to the totals.
                    If Display = "Supplier" Then
                        If Val(dr1("Amount")) > 0 Then grd.Cell(rNo, 5).Text = Math.Abs(Val(dr1("Amount"))).ToString("0.00")
                        If Val(dr1("Amount")) < 0 Then grd.Cell(rNo, 4).Text = Math.Abs(Val(dr1("Amount"))).ToString("0.00")
                    Else
                        If Val(dr1("Amount")) > 0 Then grd.Cell(rNo, 4).Text = Math.Abs(Val(dr1("Amount"))).ToString("0.00")
                        If Val(dr1("Amount")) < 0 Then grd.Cell(rNo, 5).Text = Math.Abs(Val(dr1("Amount"))).ToString("0.00")
                    End If

                    If Display = "Supplier" Then
                        If Val(dr1("Paid")) > 0 Then grd.Cell(rNo, 4).Text = Math.Abs(Val(dr1("Paid"))).ToString("0.00")
                        If Val(dr1("Paid")) < 0 Then grd.Cell(rNo, 5).Text = Math.Abs(Val(dr1("Paid"))).ToString("0.00")
                    Else
                        If Val(dr1("Paid")) > 0 Then grd.Cell(rNo, 5).Text = Math.Abs(Val(dr1("Paid"))).ToString("0.00")
                        If Val(dr1("Paid")) < 0 Then grd.Cell(rNo, 4).Text = Math.Abs(Val(dr1("Paid"))).ToString("0.00")
                    End If

                    ' Running balance is the Amount column minus the Paid column, shown as an
                    ' absolute value with no Dr or Cr suffix. Example: Amount 500, then Paid 200,
                    ' then Paid 400 shows 500.00, 300.00 and 100.00 for -100.
                    dtBal = dtBal + Val(grd.Cell(rNo, 4).Text) - Val(grd.Cell(rNo, 5).Text)
                    grd.Cell(rNo, 6).Text = Math.Abs(dtBal).ToString("0.00")

                    grd.Cell(rNo, 7).Text = dr1("VchID").ToString
                    grd.Cell(rNo, 8).Text = dr1("Narration").ToString
                    grd.Rows = grd.Rows + 1

                    rNo = rNo + 1
                Next
                ' Thick top border on the empty row after the last entry, which becomes the totals
                ' row.
                grd.Cell(grd.Rows - 1, 4).Border(EdgeEnum.Top) = LineStyleEnum.Thick
                grd.Cell(grd.Rows - 1, 5).Border(EdgeEnum.Top) = LineStyleEnum.Thick
                grd.Cell(grd.Rows - 1, 6).Border(EdgeEnum.Top) = LineStyleEnum.Thick
                grd.Rows = grd.Rows + 1

                ' Totals are recomputed from the data rows with the same supplier swap, so each
                ' total matches its column.
                Dim Amt, pd As Double
                For Each dr1 In tbl.Tables(0).Rows

                    If Display = "Supplier" Then
                        If Val(dr1("Amount")) > 0 Then pd = pd + Math.Abs(Val(dr1("Amount")))
                        If Val(dr1("Amount")) < 0 Then Amt = Amt + Math.Abs(Val(dr1("Amount")))
                    Else
                        If Val(dr1("Amount")) > 0 Then Amt = Amt + Math.Abs(Val(dr1("Amount")))
                        If Val(dr1("Amount")) < 0 Then pd = pd + Math.Abs(Val(dr1("Amount")))
                    End If

                    If Display = "Supplier" Then
                        If Val(dr1("Paid")) > 0 Then Amt = Amt + Math.Abs(Val(dr1("Paid")))
                        If Val(dr1("Paid")) < 0 Then pd = pd + Math.Abs(Val(dr1("Paid")))
                    Else
                        If Val(dr1("Paid")) > 0 Then pd = pd + Math.Abs(Val(dr1("Paid")))
                        If Val(dr1("Paid")) < 0 Then Amt = Amt + Math.Abs(Val(dr1("Paid")))
                    End If

                Next
                grd.Cell(grd.Rows - 1, 4).Text = Amt.ToString("0.00")
                grd.Cell(grd.Rows - 1, 4).FontBold = True
                grd.Cell(grd.Rows - 1, 5).Text = pd.ToString("0.00")
                grd.Cell(grd.Rows - 1, 5).FontBold = True
                ' The footer balance is Amount total minus Paid total, shown without its sign.
                dtBal = Amt - pd
                grd.Cell(grd.Rows - 1, 6).Text = Math.Abs(dtBal).ToString("0.00")
                grd.Cell(grd.Rows - 1, 6).FontBold = True

                ' One more row with double top borders closes the table.
                grd.Rows = grd.Rows + 1
                grd.Cell(grd.Rows - 1, 4).Border(EdgeEnum.Top) = LineStyleEnum.Double
                grd.Cell(grd.Rows - 1, 5).Border(EdgeEnum.Top) = LineStyleEnum.Double
                grd.Cell(grd.Rows - 1, 6).Border(EdgeEnum.Top) = LineStyleEnum.Double

            End If



            ' clmnWidth is a comma-separated list of column indexes, each widened to 200; for
            ' example, "2,9" widens columns 2 and 9. The inner Try stops at the first entry that
            ' does not convert to a valid column index, silently skipping the rest, and the report
            ' stays intact.
            Try
                If Not clmnWidth = "" Then
                    Dim tp() As String
                    tp = clmnWidth.Split(",")
                    For i = 0 To tp.Length - 1
                        Dim t As Integer = tp(i)
                        grd.Column(t).Width = 200
                    Next
                End If
            Catch ex As Exception
            End Try
            ' Locks every column after filling, whichever layout was used.
            For j As Integer = 1 To grd.Cols - 1
                grd.Column(j).Locked = True
            Next
        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.Information)
        End Try
    End Sub

    ''' <summary>
    ''' Bill-wise listing. Unlike LoadAccounts, it stores _Display in the form's Display field, so
    ''' printing and export titles follow it. For Customer or Supplier it expects InvNo, BillAmt,
    ''' Paid and Balance columns and writes one row per bill, with a Cumulative column holding the
    ''' running sum of balances. Example: balances 100 and 50 give cumulative 100.00 and 150.00.
    ''' Other Display values only lock the columns.
    ''' </summary>
    Public Sub LoadBillWiseAccounts(ByVal Query As String, ByVal rptTitle As String, ByVal _Display As String)
        Try
            Display = _Display
            Me.Text = rptTitle
            Dim tbl As New DataSet

            tbl = obj.ExcuteSelectQuery(Query)

            If Display = "Customer" Or Display = "Supplier" Then
                ' Captions go in fixed row 0; bill rows are written into whatever the last row is.
                grd.Cell(0, 1).Text = "Invoice No"
                grd.Cell(0, 2).Text = "Bill Amount"
                grd.Cell(0, 3).Text = "Paid"
                grd.Cell(0, 4).Text = "Balance"
                grd.Cell(0, 5).Text = "Cumulative"
                grd.Column(2).Alignment = AlignmentEnum.TopRight
                grd.Column(3).Alignment = AlignmentEnum.TopRight
                grd.Column(4).Alignment = AlignmentEnum.TopRight
                grd.Column(5).Alignment = AlignmentEnum.TopRight

                Dim tBalance As Double = 0
                Dim tPaid As Double
                For Each dr As DataRow In tbl.Tables(0).Rows
                    ' Each bill is written into the current last row, and a new row is appended
                    ' afterwards; the grid must therefore start with an empty row below row 0, or
                    ' the first bill would overwrite the captions.
                    grd.Cell(grd.Rows - 1, 1).Text = dr("InvNo").ToString
                    grd.Cell(grd.Rows - 1, 2).Text = Val(dr("BillAmt")).ToString("0.00")
                    tPaid = tPaid + Val(dr("Paid"))
                    grd.Cell(grd.Rows - 1, 3).Text = Val(dr("Paid")).ToString("0.00")
                    grd.Cell(grd.Rows - 1, 4).Text = Val(dr("Balance")).ToString("0.00")
                    ' The running balance is re-read from the formatted cell, so each bill's
                    ' balance is rounded to two decimals before it is added.
                    tBalance = tBalance + Val(grd.Cell(grd.Rows - 1, 4).Text)
                    grd.Cell(grd.Rows - 1, 5).Text = tBalance.ToString("0.00")
                    grd.Rows = grd.Rows + 1
                Next
                ' Only Paid and Cumulative get totals; Bill Amount and Balance have none.
                grd.Cell(grd.Rows - 1, 3).Border(EdgeEnum.Top) = LineStyleEnum.Thick
                grd.Cell(grd.Rows - 1, 5).Border(EdgeEnum.Top) = LineStyleEnum.Thick
                grd.Rows = grd.Rows + 1
                grd.Cell(grd.Rows - 1, 3).Text = tPaid.ToString("0.00")
                grd.Cell(grd.Rows - 1, 3).FontBold = True
                grd.Cell(grd.Rows - 1, 5).Text = tBalance.ToString("0.00")
                grd.Cell(grd.Rows - 1, 5).FontBold = True

                ' Closing row with double top borders under the two totals.
                grd.Rows = grd.Rows + 1
                grd.Cell(grd.Rows - 1, 3).Border(EdgeEnum.Top) = LineStyleEnum.Double
                grd.Cell(grd.Rows - 1, 5).Border(EdgeEnum.Top) = LineStyleEnum.Double
            End If

            For j As Integer = 1 To grd.Cols - 1
                grd.Column(j).Locked = True
            Next
        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.Information)
        End Try
    End Sub

    ''' <summary>
    ''' Saves the grid through FlexCell's ExportToExcel, suggesting Display as the file name;
    ''' cancelling the dialog does nothing.
    ''' </summary>
    Private Sub ExcelToolStripButton_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles ExcelToolStripButton.Click
        Try

            Dim saveFileDialog1 As New SaveFileDialog()
            saveFileDialog1.Filter = "Excel files (*.XLS)|*.xls"
            saveFileDialog1.FileName = Display
            If saveFileDialog1.ShowDialog() = DialogResult.OK Then
                Dim fname As String = saveFileDialog1.FileName
                grd.ExportToExcel(fname, True, False)
            End If
        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.Information)
        End Try
    End Sub

    ''' <summary>
    ''' Before saving to PDF, the report titles are rebuilt: company name plus daybook range for the
    ''' daybook, or company name plus the window caption for ledger and party statements. Other
    ''' reports get no titles and print their own header rows from the grid.
    ''' </summary>
    Private Sub PDFToolStripButton_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles PDFToolStripButton.Click
        Try
            Dim saveFileDialog1 As New SaveFileDialog()
            saveFileDialog1.Filter = "PDF files (*.PDF)|*.pdf"
            saveFileDialog1.FileName = "Accounts"
            If saveFileDialog1.ShowDialog() = DialogResult.OK Then
                Dim fname As String = saveFileDialog1.FileName
                grd.ReportTitles.Clear()
                ' The daybook title uses DateFrom and DateTo, which Daybook last read from the
                ' pickers.
                If Display = "Daybook" Then
                    grd.ReportTitles.Add(New FlexCell.ReportTitle(GCompanyName, New Font("Georgia", 20, FontStyle.Bold), HorizontalAlignment.Center, Color.Black, True, 0))
                    Dim dt As String = ""
                    dt = "DAYBOOK FROM [" + DateFrom.ToString("dd-MMM-yyyy") + "] TO [" + DateTo.ToString("dd-MMM-yyyy") + "]"
                    grd.ReportTitles.Add(New FlexCell.ReportTitle(dt, New Font("Times New Roman", 12, FontStyle.Bold), HorizontalAlignment.Center, Color.Black, True, 20))
                    grd.PageSetup.PrintFixedRow = True
                    grd.PageSetup.PrintGridLines = True
                End If

                ' These statements carry their title in Me.Text, set by the Load method that
                ' filled them.
                If Display = "Ledger" Or Display = "Customer" Or Display = "Supplier" Or Display = "SalesMan" Then
                    grd.ReportTitles.Add(New FlexCell.ReportTitle(GCompanyName, New Font("Georgia", 20, FontStyle.Bold), HorizontalAlignment.Center, Color.Black, True, 0))
                    Dim dt As String = ""
                    dt = Me.Text
                    grd.ReportTitles.Add(New FlexCell.ReportTitle(dt, New Font("Times New Roman", 12, FontStyle.Bold), HorizontalAlignment.Center, Color.Black, True, 20))
                    grd.PageSetup.PrintFixedRow = True
                    grd.PageSetup.PrintGridLines = True
                End If
                grd.PageSetup.CenterHorizontally = True
                grd.ExportToPDF(fname)
            End If

        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.Information)
        End Try
    End Sub

    ''' <summary>
    ''' Same title rules as the PDF export, plus A4 paper. PaperSize measures in hundredths of an
    ''' inch, so 827 by 1169 is 8.27 by 11.69 inches.
    ''' </summary>
    Public Sub PrintSetup()
        grd.ReportTitles.Clear()
        If Display = "Daybook" Then
            grd.ReportTitles.Add(New FlexCell.ReportTitle(GCompanyName, New Font("Georgia", 20, FontStyle.Bold), HorizontalAlignment.Center, Color.Black, True, 0))
            Dim dt As String = ""
            dt = "DAYBOOK FROM [" + DateFrom.ToString("dd-MMM-yyyy") + "] TO [" + DateTo.ToString("dd-MMM-yyyy") + "]"
            grd.ReportTitles.Add(New FlexCell.ReportTitle(dt, New Font("Times New Roman", 12, FontStyle.Bold), HorizontalAlignment.Center, Color.Black, True, 20))
            grd.PageSetup.PrintFixedRow = True
            grd.PageSetup.PrintGridLines = True
        End If
        If Display = "Ledger" Or Display = "Customer" Or Display = "Supplier" Or Display = "SalesMan" Then
            grd.ReportTitles.Add(New FlexCell.ReportTitle(GCompanyName, New Font("Georgia", 20, FontStyle.Bold), HorizontalAlignment.Center, Color.Black, True, 0))
            Dim dt As String = ""
            dt = Me.Text
            grd.ReportTitles.Add(New FlexCell.ReportTitle(dt, New Font("Times New Roman", 12, FontStyle.Bold), HorizontalAlignment.Center, Color.Black, True, 20))
            grd.PageSetup.PrintFixedRow = True
            grd.PageSetup.PrintGridLines = True
        End If
        grd.PageSetup.CenterHorizontally = True
        Dim paperSize As New PaperSize("A4", 827, 1169)
        grd.PageSetup.PaperSize = paperSize

    End Sub
    ''' <summary>
    ''' PrintSetup runs first so the titles match the current Display and caption.
    ''' </summary>
    Private Sub PrintToolStripButton_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles PrintToolStripButton.Click
        PrintSetup()
        grd.Print()
    End Sub
    ''' <summary>
    ''' Preview uses the same setup as printing, so what is previewed matches what prints.
    ''' </summary>
    Private Sub PrintPreviewToolStripButton_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles PrintPreviewToolStripButton.Click
        PrintSetup()
        grd.PrintPreview()
    End Sub

    'showing cust & supp accounts consolidated
    Public Sub LoadAccountsAll(ByVal Party As String, ByVal dateFrom As Date, ByVal dateTo As Date, ByVal rptTitle As String, Optional ByVal Detail As Boolean = True)
        ' Lists every ledger in the CUSTOMER or SUPPLIER group that appears as CrLID in
        ' tblAccounts, with its vouchers between dateFrom and dateTo. Parties whose net is zero
        ' are left out. With Detail, each party gets a bold name row, its vouchers and a subtotal
        ' row; without Detail, one line per party with totals and mobile number. amt and pd
        ' collect the grand totals of the parties that are shown.
        Dim tblL As New DataSet
        Dim tbl As New DataSet
        Dim amt, pd As Double
        Try
            Me.Text = rptTitle
            grd.Cols = 9
            grd.Cell(0, 1).Text = "Date"
            grd.Cell(0, 2).Text = "VchType"
            grd.Cell(0, 3).Text = "VchNo"
            grd.Cell(0, 4).Text = "Amount"
            grd.Cell(0, 5).Text = "Paid"
            grd.Cell(0, 6).Text = "Balance"
            grd.Cell(0, 7).Text = "VchID"
            grd.Cell(0, 8).Text = "Narration"
            grd.Column(4).Alignment = AlignmentEnum.TopRight
            grd.Column(5).Alignment = AlignmentEnum.TopRight
            grd.Column(6).Alignment = AlignmentEnum.TopRight

            grd.Column(1).Width = 150
            grd.Column(2).Width = 100
            grd.Column(4).Width = 100
            grd.Column(5).Width = 100
            grd.Column(6).Width = 100
            grd.Column(8).Width = 200
            grd.Column(7).Visible = False

            ' Summary mode: ten columns, column 1 captioned with the party kind, type, number and
            ' narration hidden, and mobile number shown in column 9.
            If Detail = False Then
                grd.Cols = 10
                grd.Cell(0, 9).Text = "MobileNo"
                grd.Column(9).Alignment = AlignmentEnum.CenterAlways
                grd.Cell(0, 1).Text = Party
                grd.Column(2).Visible = False
                grd.Column(3).Visible = False
                grd.Column(8).Visible = False
                grd.Column(9).Visible = True
                grd.Column(1).Width = 200
                grd.Column(9).Width = 150
            End If

            ' Records the kind of statement loaded.
            Report = "CustSuppAll"
            Dim Query1 As String
            ' Any Party value other than "Customer" is treated as a supplier.
            If Party = "Customer" Then
                Query1 = "SELECT DISTINCT [tblLedger].[LedgerID],[tblLedger].[LedgerName],[tblLedger].[MobileNo] FROM [tblLedger],[tblAccounts] WHERE [AccountGroup]='CUSTOMER' AND [tblLedger].[LedgerID]=[tblAccounts].[CrLID] ORDER BY [tblLedger].[LedgerName]"
            Else
                Query1 = "SELECT DISTINCT [tblLedger].[LedgerID],[tblLedger].[LedgerName],[tblLedger].[MobileNo] FROM [tblLedger],[tblAccounts] WHERE [AccountGroup]='SUPPLIER' AND [tblLedger].[LedgerID]=[tblAccounts].[CrLID] ORDER BY [tblLedger].[LedgerName]"
            End If


            ' One query lists the parties; the loop then runs one voucher query per party, with
            ' DoEvents letting the window repaint between them.
            tblL = obj.ExcuteSelectQuery(Query1)
            Application.DoEvents()
            For Each drL In tblL.Tables(0).Rows
                Dim Query As String
                If Party = "Customer" Then
                    ' Customer vouchers are found by CrLID, purchases and purchase returns
                    ' excluded. Amount is the AmountC sum and Paid the AmountD sum per voucher.
                    ' Dates are written as yyyyMMdd HH:mm:ss with the invariant culture, so the
                    ' query text does not depend on regional settings.
                    Query = "SELECT [TrDate] AS [Date],[TrType] AS [VchType],[VchNo] AS [VchNo],SUM([AmountC]) AS Amount,SUM([AmountD]) AS Paid,SUM([AmountD])- SUM([AmountC]) AS Balance,[VchID],[Narration] FROM [tblAccounts] WHERE [CrLID]=" & Val(drL("LedgerID")) & " AND [TrType]<>'Purchase' AND [TrType]<>'PurchaseReturn' AND [TrDate] BETWEEN '" & dateFrom.ToString("yyyyMMdd HH:mm:ss", System.Globalization.CultureInfo.InvariantCulture) & "' AND '" & dateTo.ToString("yyyyMMdd HH:mm:ss", System.Globalization.CultureInfo.InvariantCulture) & "' GROUP BY [TrDate],[TrType],[VchNo],[VchID],[Narration]"
                Else
                    ' Supplier vouchers are found by DrLID, with the sales, petty sales, POS and
                    ' sales return types excluded; the amount columns and date format are the same
                    ' as for customers.
                    Query = "SELECT [TrDate] AS [Date],[TrType] AS [VchType],[VchNo] AS [VchNo],SUM([AmountC]) AS Amount,SUM([AmountD]) AS Paid,SUM([AmountD])- SUM([AmountC]) AS Balance,[VchID],[Narration] FROM [tblAccounts] WHERE [DrLID]=" & Val(drL("LedgerID")) & " AND [TrType]<>'Sales' AND [TrType]<>'PettySales' AND [TrType]<>'POS' AND [TrType]<>'SalesReturn' AND [TrDate] BETWEEN '" & dateFrom.ToString("yyyyMMdd HH:mm:ss", System.Globalization.CultureInfo.InvariantCulture) & "' AND '" & dateTo.ToString("yyyyMMdd HH:mm:ss", System.Globalization.CultureInfo.InvariantCulture) & "' GROUP BY [TrDate],[TrType],[VchNo],[VchID],[Narration]"
                End If

                tbl = obj.ExcuteSelectQuery(Query)
                Application.DoEvents()
                Dim pdTotal As Double = 0
                Dim amtTotal As Double = 0
                ' Per-party totals: a positive Amount or negative Paid adds to amtTotal, and a
                ' positive Paid or negative Amount adds to pdTotal, all as absolute values. Each
                ' term goes through a two-decimal string and back, so it is rounded before adding.
                ' Example: Amount 100 and Paid 30 give 100 and 30, net 70.
                For Each dr As DataRow In tbl.Tables(0).Rows
                    If Val(dr("Amount")) > 0 Then amtTotal = amtTotal + Math.Abs(Val(dr("Amount"))).ToString("0.00")
                    If Val(dr("Amount")) < 0 Then pdTotal = pdTotal + Math.Abs(Val(dr("Amount"))).ToString("0.00")
                    If Val(dr("Paid")) > 0 Then pdTotal = pdTotal + Math.Abs(Val(dr("Paid"))).ToString("0.00")
                    If Val(dr("Paid")) < 0 Then amtTotal = amtTotal + Math.Abs(Val(dr("Paid"))).ToString("0.00")
                Next
                ' A party whose totals cancel, for example Amount 50 and Paid 50, is skipped
                ' through GoTo Nxt. Its rows are not written and it is left out of the grand
                ' totals, which are only added further down.
                If amtTotal - pdTotal = 0 Then
                    GoTo Nxt
                End If

                ' The party name goes into the current last row, so the grid must start with an
                ' empty row below the captions.
                grd.Cell(grd.Rows - 1, 1).Text = drL("LedgerName").ToString
                If Detail = True Then
                    grd.Cell(grd.Rows - 1, 1).FontBold = True
                    grd.Cell(grd.Rows - 1, 1).Border(EdgeEnum.Bottom) = LineStyleEnum.Thick
                    grd.Cell(grd.Rows - 1, 2).Border(EdgeEnum.Bottom) = LineStyleEnum.Thick
                    grd.Cell(grd.Rows - 1, 3).Border(EdgeEnum.Bottom) = LineStyleEnum.Thick
                    grd.Cell(grd.Rows - 1, 4).Border(EdgeEnum.Bottom) = LineStyleEnum.Thick
                    grd.Cell(grd.Rows - 1, 5).Border(EdgeEnum.Bottom) = LineStyleEnum.Thick
                    grd.Cell(grd.Rows - 1, 6).Border(EdgeEnum.Bottom) = LineStyleEnum.Thick
                End If
                ' In summary mode the party row carries its totals, the net as Amount minus Paid,
                ' and the mobile number.
                If Detail = False Then
                    grd.Cell(grd.Rows - 1, 4).Text = amtTotal.ToString("0.00")
                    grd.Cell(grd.Rows - 1, 5).Text = pdTotal.ToString("0.00")
                    grd.Cell(grd.Rows - 1, 6).Text = (Val(grd.Cell(grd.Rows - 1, 4).Text) - Val(grd.Cell(grd.Rows - 1, 5).Text)).ToString("0.00")
                    grd.Cell(grd.Rows - 1, 9).Text = drL("MobileNo").ToString
                End If
                grd.Rows = grd.Rows + 1

                ' Grand totals use the same sign rule and rounding as the per-party totals, but
                ' run only for parties that were not skipped.
                For Each dr In tbl.Tables(0).Rows
                    If Val(dr("Amount")) > 0 Then amt = amt + Math.Abs(Val(dr("Amount"))).ToString("0.00")
                    If Val(dr("Amount")) < 0 Then pd = pd + Math.Abs(Val(dr("Amount"))).ToString("0.00")

                    If Val(dr("Paid")) > 0 Then pd = pd + Math.Abs(Val(dr("Paid"))).ToString("0.00")
                    If Val(dr("Paid")) < 0 Then amt = amt + Math.Abs(Val(dr("Paid"))).ToString("0.00")
                Next
                If Detail = True Then
                    ' Each voucher row's Balance is that row's Amount minus Paid, not a running
                    ' balance. Example: an Amount of 100 shows 100.00 and a Paid of 30 shows
                    ' -30.00.
                    For Each dr1 In tbl.Tables(0).Rows
                        grd.Cell(grd.Rows - 1, 1).Text = Convert.ToDateTime(dr1("Date")).ToString("dd-MMM-yyyy")
                        grd.Cell(grd.Rows - 1, 2).Text = dr1("VchType").ToString
                        grd.Cell(grd.Rows - 1, 3).Text = dr1("VchNo").ToString
                        If Val(dr1("Amount")) > 0 Then grd.Cell(grd.Rows - 1, 4).Text = Math.Abs(Val(dr1("Amount"))).ToString("0.00")
                        If Val(dr1("Amount")) < 0 Then grd.Cell(grd.Rows - 1, 5).Text = Math.Abs(Val(dr1("Amount"))).ToString("0.00")

                        If Val(dr1("Paid")) > 0 Then grd.Cell(grd.Rows - 1, 5).Text = Math.Abs(Val(dr1("Paid"))).ToString("0.00")
                        If Val(dr1("Paid")) < 0 Then grd.Cell(grd.Rows - 1, 4).Text = Math.Abs(Val(dr1("Paid"))).ToString("0.00")

                        grd.Cell(grd.Rows - 1, 6).Text = (Val(grd.Cell(grd.Rows - 1, 4).Text) - Val(grd.Cell(grd.Rows - 1, 5).Text)).ToString("0.00")

                        grd.Cell(grd.Rows - 1, 7).Text = dr1("VchID").ToString
                        grd.Cell(grd.Rows - 1, 8).Text = dr1("Narration").ToString
                        grd.Rows = grd.Rows + 1
                    Next
                End If
                ' Subtotal row framed by triple borders, with the party's totals and net
                ' difference.
                If Detail = True Then
                    grd.Cell(grd.Rows - 1, 4).Border(EdgeEnum.Bottom) = LineStyleEnum.Triple
                    grd.Cell(grd.Rows - 1, 5).Border(EdgeEnum.Bottom) = LineStyleEnum.Triple
                    grd.Cell(grd.Rows - 1, 6).Border(EdgeEnum.Bottom) = LineStyleEnum.Triple

                    grd.Rows = grd.Rows + 1

                    grd.Cell(grd.Rows - 1, 4).Text = amtTotal.ToString("0.00")
                    grd.Cell(grd.Rows - 1, 4).FontBold = True
                    grd.Cell(grd.Rows - 1, 5).Text = pdTotal.ToString("0.00")
                    grd.Cell(grd.Rows - 1, 5).FontBold = True
                    grd.Cell(grd.Rows - 1, 6).Text = (Val(grd.Cell(grd.Rows - 1, 4).Text) - Val(grd.Cell(grd.Rows - 1, 5).Text)).ToString("0.00")
                    grd.Cell(grd.Rows - 1, 6).FontBold = True

                    grd.Cell(grd.Rows - 1, 4).Border(EdgeEnum.Bottom) = LineStyleEnum.Triple
                    grd.Cell(grd.Rows - 1, 5).Border(EdgeEnum.Bottom) = LineStyleEnum.Triple
                    grd.Cell(grd.Rows - 1, 6).Border(EdgeEnum.Bottom) = LineStyleEnum.Triple


                    grd.Rows = grd.Rows + 1

                End If
' Target of the GoTo above; the loop continues with the next party.
Nxt:

            Next

            ' Grand total row under a double border; its balance is the signed difference amt
            ' minus pd.
            grd.Cell(grd.Rows - 1, 1).Border(EdgeEnum.Bottom) = LineStyleEnum.Double
            grd.Cell(grd.Rows - 1, 2).Border(EdgeEnum.Bottom) = LineStyleEnum.Double
            grd.Cell(grd.Rows - 1, 3).Border(EdgeEnum.Bottom) = LineStyleEnum.Double
            grd.Cell(grd.Rows - 1, 4).Border(EdgeEnum.Bottom) = LineStyleEnum.Double
            grd.Cell(grd.Rows - 1, 5).Border(EdgeEnum.Bottom) = LineStyleEnum.Double
            grd.Cell(grd.Rows - 1, 6).Border(EdgeEnum.Bottom) = LineStyleEnum.Double
            grd.Rows = grd.Rows + 1
            grd.Cell(grd.Rows - 1, 4).Text = amt.ToString("0.00")
            grd.Cell(grd.Rows - 1, 5).Text = pd.ToString("0.00")
            grd.Cell(grd.Rows - 1, 6).Text = (amt - pd).ToString("0.00")
            grd.Cell(grd.Rows - 1, 4).FontBold = True
            grd.Cell(grd.Rows - 1, 5).FontBold = True
            grd.Cell(grd.Rows - 1, 6).FontBold = True



            ' Locks all columns once the list is complete.
            For j As Integer = 1 To grd.Cols - 1
                grd.Column(j).Locked = True
            Next
        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.Information)
        End Try
    End Sub
    ''' <summary>
    ''' For every ledger in the group that appears as DrLID, writes a bold heading row, its vouchers
    ''' between dtFrom and dtTo, and a subtotal, then a grand total for the group. There is no Try
    ''' block, so query errors reach the caller. The caption is set last, after the grid is filled.
    ''' </summary>
    Public Sub LoadAccountsGroup(ByVal GroupId As Integer, ByVal rptTitle As String, ByVal dtFrom As Date, ByVal dtTo As Date)
        Dim Qry As String
        Dim tbl As New DataSet
        grd.Cell(0, 1).Text = "Date"
        grd.Cell(0, 2).Text = "Particulars"
        grd.Cell(0, 3).Text = "VchType"
        grd.Cell(0, 4).Text = "VchNo"
        grd.Cell(0, 5).Text = "Debit"
        grd.Cell(0, 6).Text = "Credit"
        grd.Cell(0, 7).Text = "Balance"

        ' Captions go in row 0 and rows are written into the current last row, so the grid must
        ' start with an empty row below the captions.
        grd.Column(3).Width = 100
        grd.Column(2).Width = 200
        grd.Column(5).Alignment = AlignmentEnum.TopRight
        grd.Column(6).Alignment = AlignmentEnum.TopRight
        grd.Column(7).Alignment = AlignmentEnum.TopRight

        ' Lists the ledgers of the group; GroupId is concatenated into the query text as a number.
        Qry = "SELECT [tblLedger].[LedgerId],[tblLedger].[LedgerName] FROM [tblLedger],[tblAccounts] WHERE [tblAccounts].[DrLID]=[tblLedger].[LedgerID] AND [AccountGroupID]=" & GroupId & " GROUP BY [tblLedger].[LedgerId],[tblLedger].[LedgerName]"
        tbl = obj.ExcuteSelectQuery(Qry)

        Dim Bal, GrDb, GrCr As Double
        ' Ledger rows are read by position: index 0 is the ledger id and index 1 the name.
        For Each dr As DataRow In tbl.Tables(0).Rows
            grd.Cell(grd.Rows - 1, 1).Text = "Ledger"
            grd.Cell(grd.Rows - 1, 2).Text = dr(1).ToString
            grd.Cell(grd.Rows - 1, 2).FontBold = True
            grd.Cell(grd.Rows - 1, 1).Border(EdgeEnum.Bottom) = LineStyleEnum.Thick
            grd.Cell(grd.Rows - 1, 2).Border(EdgeEnum.Bottom) = LineStyleEnum.Thick
            grd.Cell(grd.Rows - 1, 3).Border(EdgeEnum.Bottom) = LineStyleEnum.Thick
            grd.Cell(grd.Rows - 1, 4).Border(EdgeEnum.Bottom) = LineStyleEnum.Thick
            grd.Cell(grd.Rows - 1, 5).Border(EdgeEnum.Bottom) = LineStyleEnum.Thick
            grd.Cell(grd.Rows - 1, 6).Border(EdgeEnum.Bottom) = LineStyleEnum.Thick
            grd.Cell(grd.Rows - 1, 7).Border(EdgeEnum.Bottom) = LineStyleEnum.Thick
            grd.Rows = grd.Rows + 1

            ' Per-ledger vouchers grouped by date, type, number and particulars; Debit is the
            ' AmountD sum and Credit the AmountC sum, with dates in invariant yyyyMMdd HH:mm:ss
            ' form.
            Qry = "SELECT [TrDate] as Date,[Particulars],[TrType] as [VchType],[VchNo] as [VchNo]," & _
                            "sum([AmountD]) as Debit,sum([AmountC]) as Credit,sum([AmountD])- sum([AmountC]) as Balance" & _
                        " FROM [tblAccounts] where [DrLID]=" & Val(dr(0).ToString) & " AND [TrDate] BETWEEN '" & dtFrom.ToString("yyyyMMdd HH:mm:ss", System.Globalization.CultureInfo.InvariantCulture) & "' AND '" & dtTo.ToString("yyyyMMdd HH:mm:ss", System.Globalization.CultureInfo.InvariantCulture) & _
                           "' group by [TrDate],[TrType],[VchNo],[Particulars]"
            Dim tblA As New DataSet
            tblA = obj.ExcuteSelectQuery(Qry)
            For i As Integer = 0 To tblA.Tables(0).Rows.Count - 1
                ' The date is parsed back from its string form and shown in general format, which
                ' includes the time when it is not midnight.
                grd.Cell(grd.Rows - 1, 1).Text = FormatDateTime(CDate(tblA.Tables(0).Rows(i)("Date").ToString), DateFormat.GeneralDate)
                grd.Cell(grd.Rows - 1, 2).Text = tblA.Tables(0).Rows(i)("Particulars").ToString
                grd.Cell(grd.Rows - 1, 3).Text = tblA.Tables(0).Rows(i)("VchType").ToString
                grd.Cell(grd.Rows - 1, 4).Text = tblA.Tables(0).Rows(i)("VchNo").ToString
                ' Zero amounts leave the cell blank; non-zero ones are written unformatted,
                ' without fixed decimals.
                If Not Val(tblA.Tables(0).Rows(i)("Debit").ToString) = 0 Then grd.Cell(grd.Rows - 1, 5).Text = Val(tblA.Tables(0).Rows(i)("Debit").ToString)
                If Not Val(tblA.Tables(0).Rows(i)("Credit").ToString) = 0 Then grd.Cell(grd.Rows - 1, 6).Text = Val(tblA.Tables(0).Rows(i)("Credit").ToString)
                ' Per-row balance, debit minus credit for that voucher alone, not a running
                ' figure.
                Bal = Val(grd.Cell(grd.Rows - 1, 5).Text) - Val(grd.Cell(grd.Rows - 1, 6).Text)
                If Bal < 0 Then
                    grd.Cell(grd.Rows - 1, 7).Text = Math.Abs(Bal) & " Cr"
                ElseIf Bal > 0 Then
                    grd.Cell(grd.Rows - 1, 7).Text = Math.Abs(Bal) & " Dr"
                Else
                    grd.Cell(grd.Rows - 1, 7).Text = Math.Abs(Bal)
                End If
                grd.Rows = grd.Rows + 1
            Next
            ' Triple bottom border on the empty row after the vouchers, which becomes the subtotal
            ' row.
            grd.Cell(grd.Rows - 1, 5).Border(EdgeEnum.Bottom) = LineStyleEnum.Triple
            grd.Cell(grd.Rows - 1, 6).Border(EdgeEnum.Bottom) = LineStyleEnum.Triple
            grd.Cell(grd.Rows - 1, 7).Border(EdgeEnum.Bottom) = LineStyleEnum.Triple
            grd.Rows = grd.Rows + 1
            Dim DrAmt As Double = 0
            Dim Cr As Double = 0
            ' Cr collects the Debit column and DrAmt the Credit column, so the subtotal reads
            ' debit total then credit total; GrDb and GrCr carry the same sums across all ledgers
            ' for the grand total. Example: debit 500 and credit 200 give a subtotal of 300 Dr.
            For i As Integer = 0 To tblA.Tables(0).Rows.Count - 1
                Cr = Cr + Val(tblA.Tables(0).Rows(i)("Debit").ToString)
                GrDb = GrDb + Val(tblA.Tables(0).Rows(i)("Debit").ToString)
                DrAmt = DrAmt + Val(tblA.Tables(0).Rows(i)("Credit").ToString)
                GrCr = GrCr + Val(tblA.Tables(0).Rows(i)("Credit").ToString)
            Next
            grd.Cell(grd.Rows - 1, 5).Text = Cr
            grd.Cell(grd.Rows - 1, 5).FontBold = True
            grd.Cell(grd.Rows - 1, 6).Text = DrAmt
            grd.Cell(grd.Rows - 1, 6).FontBold = True
            Bal = Cr - DrAmt
            If Bal < 0 Then
                grd.Cell(grd.Rows - 1, 7).Text = Math.Abs(Bal) & " Cr"
            ElseIf Bal > 0 Then
                grd.Cell(grd.Rows - 1, 7).Text = Math.Abs(Bal) & " Dr"
            Else
                grd.Cell(grd.Rows - 1, 7).Text = Bal
            End If
            grd.Cell(grd.Rows - 1, 7).FontBold = True

            ' One more row with triple top borders closes the ledger's block before the next
            ' heading.
            grd.Rows = grd.Rows + 1
            grd.Cell(grd.Rows - 1, 5).Border(EdgeEnum.Top) = LineStyleEnum.Triple
            grd.Cell(grd.Rows - 1, 6).Border(EdgeEnum.Top) = LineStyleEnum.Triple
            grd.Cell(grd.Rows - 1, 7).Border(EdgeEnum.Top) = LineStyleEnum.Triple

        Next
        ' Double bottom border, then the group's grand total row, labelled Dr or Cr the same way
        ' as the subtotals.
        grd.Cell(grd.Rows - 1, 1).Border(EdgeEnum.Bottom) = LineStyleEnum.Double
        grd.Cell(grd.Rows - 1, 2).Border(EdgeEnum.Bottom) = LineStyleEnum.Double
        grd.Cell(grd.Rows - 1, 3).Border(EdgeEnum.Bottom) = LineStyleEnum.Double
        grd.Cell(grd.Rows - 1, 4).Border(EdgeEnum.Bottom) = LineStyleEnum.Double
        grd.Cell(grd.Rows - 1, 5).Border(EdgeEnum.Bottom) = LineStyleEnum.Double
        grd.Cell(grd.Rows - 1, 6).Border(EdgeEnum.Bottom) = LineStyleEnum.Double
        grd.Cell(grd.Rows - 1, 7).Border(EdgeEnum.Bottom) = LineStyleEnum.Double
        grd.Rows = grd.Rows + 1
        grd.Cell(grd.Rows - 1, 5).Text = GrDb
        grd.Cell(grd.Rows - 1, 5).FontBold = True
        grd.Cell(grd.Rows - 1, 6).Text = GrCr
        grd.Cell(grd.Rows - 1, 6).FontBold = True
        Bal = GrDb - GrCr
        If Bal < 0 Then
            grd.Cell(grd.Rows - 1, 7).Text = Math.Abs(Bal) & " Cr"
        ElseIf Bal > 0 Then
            grd.Cell(grd.Rows - 1, 7).Text = Math.Abs(Bal) & " Dr"
        Else
            grd.Cell(grd.Rows - 1, 7).Text = Bal
        End If
        grd.Cell(grd.Rows - 1, 7).FontBold = True
        For j As Integer = 1 To grd.Cols - 1
            grd.Column(j).Locked = True
        Next
        Me.Text = rptTitle
    End Sub

    ''' <summary>
    ''' Rebuilds the daybook for the picker range. An opening balance comes from [Set]=1 entries
    ''' before DateFrom. Entries in the range follow, ordered by date and AccountID, with a "Closing
    ''' Balance" row inserted whenever the date changes and another at the end. The BalDb and BalCr
    ''' totals start from the opening balance and are never reset, so each closing row shows figures
    ''' accumulated from the opening balance onward.
    ''' </summary>
    Public Sub Daybook()
        ' The start is truncated to midnight, while the end keeps whatever time of day the picker
        ' holds.
        DateFrom = dtpFrom.Value.Date
        DateTo = dtpTo.Value
        Dim Rows As Integer = grd.Rows

        ' Clears rows bottom-up before SetWindow sets the captions, so clicking Show again does
        ' not stack a second daybook.
        For i = grd.Rows - 1 To 1 Step -1
            grd.Row(i).Delete()
        Next
        SetWindow()
        Dim dsBal As New DataSet
        Dim sql As String

        ' The aliases are crossed: the AmountC sum is labelled Debit and the AmountD sum Credit,
        ' and Balance is AmountC minus AmountD, so a positive balance is a debit balance in this
        ' report.
        sql = "SELECT SUM([AmountD]) AS Credit,SUM([AmountC]) AS Debit,(SUM([AmountC])-SUM([AmountD])) AS Balance FROM [tblAccounts] WHERE [Set]=1 AND [TrDate]<'" & DateFrom & "'"

        dsBal = obj.ExcuteSelectQuery(sql)
        grd.Rows = grd.Rows + 1

        grd.Cell(grd.Rows - 1, 1).Text = DateFrom.ToString("dd-MMM-yyyy")
        grd.Cell(grd.Rows - 1, 2).Text = "Opening Balance"
        grd.Cell(grd.Rows - 1, 3).Text = ""
        grd.Cell(grd.Rows - 1, 4).Text = ""
        ' Summing over no rows yields null, which leaves the opening debit and credit cells blank.
        If DBNull.Value.Equals(dsBal.Tables(0).Rows(0)("Debit")) Then

            grd.Cell(grd.Rows - 1, 5).Text = ""
        Else
            grd.Cell(grd.Rows - 1, 5).Text = Val(dsBal.Tables(0).Rows(0)("Debit")).ToString("0.00")
        End If
        If DBNull.Value.Equals(dsBal.Tables(0).Rows(0)("Credit")) Then
            grd.Cell(grd.Rows - 1, 6).Text = ""
        Else
            grd.Cell(grd.Rows - 1, 6).Text = Val(dsBal.Tables(0).Rows(0)("Credit")).ToString("0.00")
        End If
        Dim BalCr As Double = 0
        Dim BalDb As Double = 0
        Dim tBal As Double = 0
        ' A null Balance prints as an empty string. A positive one seeds BalDb and a negative one
        ' BalCr. Example: an opening Balance of 250 sets BalDb to 250 and shows "250.00 Dr".
        If DBNull.Value.Equals(dsBal.Tables(0).Rows(0)("Balance")) Then
            grd.Cell(grd.Rows - 1, 7).Text = dsBal.Tables(0).Rows(0)("Balance").ToString
        Else
            Dim db As Double = Convert.ToDouble(dsBal.Tables(0).Rows(0)("Balance"))
            If db > 0 Then
                BalDb = Math.Abs(db)
                grd.Cell(grd.Rows - 1, 7).Text = Math.Abs(db).ToString("0.00") + " Dr"
            ElseIf db < 0 Then
                BalCr = Math.Abs(db)
                grd.Cell(grd.Rows - 1, 7).Text = Math.Abs(db).ToString("0.00") + " Cr"
            Else
                grd.Cell(grd.Rows - 1, 7).Text = ""
            End If
        End If
        ' tBal holds the net balance, debit minus credit, used for the next closing row.
        tBal = BalDb - BalCr
        ' dtFrom holds the date of the previous entry and starts at DateFrom, so a closing row
        ' appears before the first entry only if that entry's date differs. The comparison
        ' includes the time, so entries on one day with different times are separated by closing
        ' rows.
        Dim dtFrom As Date = DateFrom
        ' The range query uses the same crossed aliases as the opening query, so Debit is AmountC
        ' and Credit is AmountD.
        sql = "SELECT [TrDate],[VchNo],[TrType],[Particulars1] AS [Particulars],[AmountD] AS Credit,[AmountC] AS Debit,([AmountC]-[AmountD]) AS Balance FROM [tblAccounts] WHERE [Set]=1 AND [TrDate] BETWEEN '" & DateFrom & "' AND '" & DateTo & "' ORDER BY [TrDate],[AccountID]"
        dsBal = obj.ExcuteSelectQuery(sql)
        For i As Integer = 0 To dsBal.Tables(0).Rows.Count - 1
            If dtFrom <> Convert.ToDateTime(dsBal.Tables(0).Rows(i)("TrDate")) Then
                grd.Rows = grd.Rows + 1
                grd.Cell(grd.Rows - 1, 1).Text = ""
                grd.Cell(grd.Rows - 1, 1).Border(EdgeEnum.Bottom) = LineStyleEnum.Thick
                grd.Cell(grd.Rows - 1, 1).FontBold = True
                grd.Cell(grd.Rows - 1, 2).Text = "Closing Balance"
                grd.Cell(grd.Rows - 1, 2).Border(EdgeEnum.Bottom) = LineStyleEnum.Thick
                grd.Cell(grd.Rows - 1, 2).FontBold = True
                grd.Cell(grd.Rows - 1, 3).Text = ""
                grd.Cell(grd.Rows - 1, 3).Border(EdgeEnum.Bottom) = LineStyleEnum.Thick
                grd.Cell(grd.Rows - 1, 3).FontBold = True
                grd.Cell(grd.Rows - 1, 4).Text = ""
                grd.Cell(grd.Rows - 1, 4).Border(EdgeEnum.Bottom) = LineStyleEnum.Thick
                grd.Cell(grd.Rows - 1, 4).FontBold = True
                ' Closing rows show the cumulative debit and credit since the opening balance.
                ' Example: opening 250 Dr, then a debit of 100 and a credit of 50 on the first
                ' day, give a closing row with 350.00, 50.00 and 300.00 Dr.
                grd.Cell(grd.Rows - 1, 5).Text = BalDb.ToString("0.00")
                grd.Cell(grd.Rows - 1, 5).Border(EdgeEnum.Bottom) = LineStyleEnum.Thick
                grd.Cell(grd.Rows - 1, 5).FontBold = True
                grd.Cell(grd.Rows - 1, 6).Text = BalCr.ToString("0.00")
                grd.Cell(grd.Rows - 1, 6).Border(EdgeEnum.Bottom) = LineStyleEnum.Thick
                grd.Cell(grd.Rows - 1, 6).FontBold = True
                If tBal > 0 Then
                    grd.Cell(grd.Rows - 1, 7).Text = Math.Abs(tBal).ToString("0.00") + " Dr"
                ElseIf tBal < 0 Then
                    grd.Cell(grd.Rows - 1, 7).Text = Math.Abs(tBal).ToString("0.00") + " Cr"
                Else
                    grd.Cell(grd.Rows - 1, 7).Text = ""
                End If
                grd.Cell(grd.Rows - 1, 7).Border(EdgeEnum.Bottom) = LineStyleEnum.Thick
                grd.Cell(grd.Rows - 1, 7).FontBold = True
                tBal = 0
            End If
            ' Each entry gets its own row after any closing row; dtFrom then moves to this entry's
            ' date.
            grd.Rows = grd.Rows + 1
            dtFrom = Convert.ToDateTime(dsBal.Tables(0).Rows(i)("TrDate"))
            grd.Cell(grd.Rows - 1, 1).Text = dtFrom.ToString("dd-MMM-yyyy")
            grd.Cell(grd.Rows - 1, 2).Text = dsBal.Tables(0).Rows(i)("Particulars").ToString
            grd.Cell(grd.Rows - 1, 3).Text = dsBal.Tables(0).Rows(i)("TrType").ToString
            grd.Cell(grd.Rows - 1, 4).Text = dsBal.Tables(0).Rows(i)("VchNo").ToString
            ' A null amount writes nothing and a zero amount leaves the cell blank, but a zero
            ' still adds to the running totals.
            If DBNull.Value.Equals(dsBal.Tables(0).Rows(i)("Debit")) Then

            Else
                If Not Val(dsBal.Tables(0).Rows(i)("Debit")) = 0 Then grd.Cell(grd.Rows - 1, 5).Text = Convert.ToDouble(dsBal.Tables(0).Rows(i)("Debit")).ToString("0.00")
            End If
            If Not DBNull.Value.Equals(dsBal.Tables(0).Rows(i)("Debit")) Then BalDb = BalDb + Convert.ToDouble(dsBal.Tables(0).Rows(i)("Debit"))
            If DBNull.Value.Equals(dsBal.Tables(0).Rows(i)("Credit")) Then
            Else
                If Not Val(dsBal.Tables(0).Rows(i)("Credit")) = 0 Then grd.Cell(grd.Rows - 1, 6).Text = Convert.ToDouble(dsBal.Tables(0).Rows(i)("Credit")).ToString("0.00")
            End If
            If Not DBNull.Value.Equals(dsBal.Tables(0).Rows(i)("Credit")) Then BalCr = BalCr + Convert.ToDouble(dsBal.Tables(0).Rows(i)("Credit"))
            ' Recomputes the net after every entry, so the next closing row shows the balance up
            ' to this entry.
            tBal = BalDb - BalCr
        Next
        ' The final closing row is added even when the range has no entries, in which case it
        ' repeats the opening totals. Unlike the daily closing rows, a zero net prints here as
        ' 0.00 instead of blank.
        grd.Rows = grd.Rows + 1
        grd.Cell(grd.Rows - 1, 1).Text = ""
        grd.Cell(grd.Rows - 1, 1).Border(EdgeEnum.Bottom) = LineStyleEnum.Thick
        grd.Cell(grd.Rows - 1, 1).FontBold = True
        grd.Cell(grd.Rows - 1, 2).Text = "Closing Balance"
        grd.Cell(grd.Rows - 1, 2).Border(EdgeEnum.Bottom) = LineStyleEnum.Thick
        grd.Cell(grd.Rows - 1, 2).FontBold = True
        grd.Cell(grd.Rows - 1, 3).Text = ""
        grd.Cell(grd.Rows - 1, 3).Border(EdgeEnum.Bottom) = LineStyleEnum.Thick
        grd.Cell(grd.Rows - 1, 3).FontBold = True
        grd.Cell(grd.Rows - 1, 4).Text = ""
        grd.Cell(grd.Rows - 1, 4).Border(EdgeEnum.Bottom) = LineStyleEnum.Thick
        grd.Cell(grd.Rows - 1, 4).FontBold = True
        grd.Cell(grd.Rows - 1, 5).Text = BalDb.ToString("0.00")
        grd.Cell(grd.Rows - 1, 5).Border(EdgeEnum.Bottom) = LineStyleEnum.Thick
        grd.Cell(grd.Rows - 1, 5).FontBold = True
        grd.Cell(grd.Rows - 1, 6).Text = BalCr.ToString("0.00")
        grd.Cell(grd.Rows - 1, 6).Border(EdgeEnum.Bottom) = LineStyleEnum.Thick
        grd.Cell(grd.Rows - 1, 6).FontBold = True
        If tBal > 0 Then
            grd.Cell(grd.Rows - 1, 7).Text = Math.Abs(tBal).ToString("0.00") + " Dr"
        ElseIf tBal < 0 Then
            grd.Cell(grd.Rows - 1, 7).Text = Math.Abs(tBal).ToString("0.00") + " Cr"
        Else
            grd.Cell(grd.Rows - 1, 7).Text = tBal.ToString("0.00")
        End If
        grd.Cell(grd.Rows - 1, 7).Border(EdgeEnum.Bottom) = LineStyleEnum.Thick
        grd.Cell(grd.Rows - 1, 7).FontBold = True

        For j As Integer = 1 To grd.Cols - 1
            grd.Column(j).Locked = True
        Next
    End Sub

    ''' <summary>
    ''' Two-sided profit and loss. The upper part has opening stock and direct expenses on the left
    ''' and direct incomes and closing stock on the right, balanced by a gross profit or loss line.
    ''' The lower part lists indirect expenses and incomes and a net profit or loss line computed
    ''' over every tagged row. Left rows are tagged in column 6 and right rows in column 7.
    ''' </summary>
    Public Sub ProfitLoss()
        Dim Rows As Integer = grd.Rows

        ' Clears rows bottom-up before SetWindow rebuilds the header block.
        For i = grd.Rows - 1 To 1 Step -1
            grd.Row(i).Delete()
        Next
        SetWindow()
        Dim sql As String
        Dim dtBal As New DataTable
        Dim OSv, OPur As Double

        ' Opening stock is valued from all stock movements before DFrom. Each item's value is its
        ' net quantity, in minus out, times its average purchase rate. Example: 10 in, 4 out and
        ' an average rate of 5 give 30.
        sql = "SELECT DISTINCT tblItemMaster.ItemName AS [Item Name],tblItemMaster.ItemCode AS [Item Code]," & _
                    "SUM(tblStockHistory.QtyIN-tblStockHistory.QtyOut) AS Qty,[tblItemMaster].[Unit]," & _
                    "AVG([tblStockHistory].[PRate]) AS Cost," & _
                    "(SUM(tblStockHistory.QtyIN-tblStockHistory.QtyOut)* AVG([tblStockHistory].[PRate])) AS Value " & _
                " FROM tblItemMaster,tblStockHistory " & _
                "WHERE [tblStockHistory].ItemID=[tblItemMaster].ItemID " & _
                " AND [VchDate]<'" & DFrom & "' GROUP BY tblItemMaster.ItemName,tblItemMaster.ItemCode,[tblItemMaster].[Unit]"
        dtBal = obj.GetDataTable(sql)
        For Each dr As DataRow In dtBal.Rows
            OPur = OPur + Val(dr("Value"))
        Next

        ' Closing stock is valued from movements within DFrom to DTo only, with the same
        ' quantity-times-average-rate formula.
        sql = "SELECT DISTINCT tblItemMaster.ItemName AS [Item Name],tblItemMaster.ItemCode AS [Item Code]," & _
                    "SUM(tblStockHistory.QtyIN-tblStockHistory.QtyOut) AS Qty,[tblItemMaster].[Unit]," & _
                    "AVG([tblStockHistory].[PRate]) AS Cost," & _
                    "(SUM(tblStockHistory.QtyIN-tblStockHistory.QtyOut)* AVG([tblStockHistory].[PRate])) AS Value " & _
                " FROM tblItemMaster,tblStockHistory " & _
                "WHERE tblStockHistory.ItemID=tblItemMaster.ItemID " & _
                " AND VchDate BETWEEN '" & DFrom & "' AND '" & DTo & "' GROUP BY tblItemMaster.ItemName,tblItemMaster.ItemCode,[tblItemMaster].[Unit]"
        dtBal = obj.GetDataTable(sql)
        For Each dr As DataRow In dtBal.Rows
            OSv = OSv + Val(dr("Value"))
        Next

        ' The opening stock row is added only when its value is non-zero and is tagged as a
        ' left-side row.
        If Not OPur = 0 Then
            grd.Rows = grd.Rows + 1
            grd.Cell(grd.Rows - 1, 1).Text = "To Opening Stock"
            grd.Cell(grd.Rows - 1, 2).Text = OPur.ToString("0.00")
            grd.Cell(grd.Rows - 1, 6).Text = "GROUP"
        End If

        Dim Detail As Boolean
        If Tpe = "Detail" Then Detail = True

        ' Both sides of the direct section start at Rno with separate row cursors. A row is
        ' appended only when a cursor passes the end, so the shorter side leaves blank cells.
        ' Example: three expense rows and two income rows fill rows Rno to Rno+2 on the left and
        ' Rno to Rno+1 on the right.
        Dim Rno As Integer = grd.Rows
        Dim lno As Integer = Rno
        ' A direct expense balance is debits minus credits, so a normal expense shows as positive.
        sql = "SELECT [tblAccountGroup].[AccountGroupID],[tblAccountGroup].[AccountGroup],SUM([AmountD])-SUM([AmountC]) AS Balance FROM [tblAccounts],[tblLedger],[tblAccountGroup] " & _
                                    " WHERE [tblAccounts].[DrLID] = [tblLedger].[LedgerID] " & _
                                    " AND [tblLedger].[AccountGroupID]= [tblAccountGroup].[AccountGroupID] AND [tblAccountGroup].[BaseGroup]='Direct Expense'" & _
                                           " AND [tblAccounts].[TrDate] BETWEEN '" & DFrom & "' AND '" & DTo & "' GROUP BY [tblAccountGroup].[AccountGroup],[tblAccountGroup].[AccountGroupID]"
        dtBal = obj.GetDataTable(sql)
        Dim GrpDx As Boolean
        If dtBal.Rows.Count > 0 Then
            GrpDx = True
        End If
        For Each dr In dtBal.Rows
            If lno > grd.Rows - 1 Then grd.Rows = grd.Rows + 1
            grd.Cell(lno, 1).Text = dr("AccountGroup").ToString
            grd.Cell(lno, 6).Text = "GROUP"
            If Not String.IsNullOrEmpty(dr("Balance").ToString) Then grd.Cell(lno, 2).Text = Val(dr("Balance")).ToString("0.00")
            lno = lno + 1
            ' In detail mode ledger rows follow their group on the same side, untagged, so they
            ' are not counted in the totals.
            If Detail = True Then
                sql = "SELECT [tblLedger].[LedgerName],SUM([AmountD])-SUM([AmountC]) AS Balance FROM [tblAccounts],[tblLedger] WHERE [tblAccounts].[DrLID] = [tblLedger].[LedgerID] " & _
                                        " AND [tblLedger].[AccountGroupID]=" & dr("AccountGroupID").ToString & " AND [tblAccounts].[TrDate] BETWEEN '" & DFrom & "' AND '" & DTo & "' GROUP BY [tblLedger].[LedgerName]"
                Dim dtLdg As DataTable = obj.GetDataTable(sql)
                For Each drL In dtLdg.Rows
                    If lno > grd.Rows - 1 Then grd.Rows = grd.Rows + 1
                    grd.Cell(lno, 1).Text = ">" & drL("LedgerName").ToString
                    If Not String.IsNullOrEmpty(drL("Balance").ToString) Then grd.Cell(lno, 2).Text = Val(drL("Balance")).ToString("0.00")
                    lno = lno + 1
                Next
            End If
        Next

        ' The right-side cursor restarts at the same row as the left side.
        lno = Rno
        ' A direct income balance is credits minus debits, so a normal income shows as positive.
        sql = "SELECT [tblAccountGroup].[AccountGroupID],[tblAccountGroup].[AccountGroup],SUM([AmountC])-SUM([AmountD]) AS Balance FROM [tblAccounts],[tblLedger],[tblAccountGroup] " & _
                                    " WHERE [tblAccounts].[DrLID] = [tblLedger].[LedgerID] " & _
                                    " AND [tblLedger].[AccountGroupID]= [tblAccountGroup].[AccountGroupID] AND [tblAccountGroup].[BaseGroup]='Direct Income'" & _
                                           " AND [tblAccounts].[TrDate] BETWEEN '" & DFrom & "' AND '" & DTo & "' GROUP BY [tblAccountGroup].[AccountGroup],[tblAccountGroup].[AccountGroupID]"
        dtBal = obj.GetDataTable(sql)
        Dim GrpIx As Boolean
        If dtBal.Rows.Count > 0 Then
            GrpIx = True
        End If
        For Each dr In dtBal.Rows
            If lno > grd.Rows - 1 Then grd.Rows = grd.Rows + 1
            grd.Cell(lno, 3).Text = dr("AccountGroup").ToString
            grd.Cell(lno, 7).Text = "GROUP"
            If Not String.IsNullOrEmpty(dr("Balance").ToString) Then grd.Cell(lno, 4).Text = Val(dr("Balance")).ToString("0.00")
            lno = lno + 1
            If Detail = True Then
                sql = "SELECT [tblLedger].[LedgerName],SUM([AmountC])-SUM([AmountD]) AS Balance FROM [tblAccounts],[tblLedger] WHERE [tblAccounts].[DrLID] = [tblLedger].[LedgerID]" & _
                                        " AND [tblLedger].[AccountGroupID]=" & dr("AccountGroupID").ToString & " AND [tblAccounts].[TrDate] BETWEEN '" & DFrom & "' AND '" & DTo & "' GROUP BY [tblLedger].[LedgerName]"
                Dim dtLdg As DataTable = obj.GetDataTable(sql)
                For Each drL In dtLdg.Rows
                    If lno > grd.Rows - 1 Then grd.Rows = grd.Rows + 1
                    grd.Cell(lno, 3).Text = ">" & drL("LedgerName").ToString
                    If Not String.IsNullOrEmpty(drL("Balance").ToString) Then grd.Cell(lno, 4).Text = Val(drL("Balance")).ToString("0.00")
                    lno = lno + 1
                Next
            End If
        Next


        ' Closing stock is appended as a new row below both sides, on the right and tagged.
        If Not OSv = 0 Then
            grd.Rows = grd.Rows + 1
            grd.Cell(grd.Rows - 1, 3).Text = "By Closing Stock"
            grd.Cell(grd.Rows - 1, 4).Text = OSv.ToString("0.00")
            grd.Cell(grd.Rows - 1, 7).Text = "GROUP"
        End If

        ' Sums only tagged rows on each side. tot is right minus left: a surplus is written as
        ' gross profit on the left and a shortfall as gross loss on the right, so the two side
        ' totals match. Example: left 800 and right 1000 give "To Gross Profit 200.00" and 1000.00
        ' on both sides.
        Dim dbt, cdt As Double
        For i As Integer = 1 To grd.Rows - 1
            If grd.Cell(i, 6).Text = "GROUP" Then dbt = dbt + Val(grd.Cell(i, 2).Text)
            If grd.Cell(i, 7).Text = "GROUP" Then cdt = cdt + Val(grd.Cell(i, 4).Text)
        Next
        Dim tot As Double = cdt - dbt

        ' The gross line appears only when there is a direct group or a stock value, after a blank
        ' spacer row. It is not tagged, so the net calculation below does not count it again.
        If GrpDx = True Or GrpIx = True Or Not OPur = 0 Or Not OSv = 0 Then
            grd.Rows = grd.Rows + 1

            grd.Rows = grd.Rows + 1
            If tot > 0 Then
                grd.Cell(grd.Rows - 1, 1).Text = "To Gross Profit"
                grd.Cell(grd.Rows - 1, 2).Border(EdgeEnum.Bottom) = LineStyleEnum.Thick
                grd.Cell(grd.Rows - 1, 2).Text = Math.Abs(tot).ToString("0.00")
                grd.Cell(grd.Rows - 1, 2).Border(EdgeEnum.Top) = LineStyleEnum.Thick
                dbt = dbt + Math.Abs(tot)
            ElseIf tot < 0 Then
                grd.Cell(grd.Rows - 1, 3).Text = "By Gross Loss"
                grd.Cell(grd.Rows - 1, 4).Border(EdgeEnum.Bottom) = LineStyleEnum.Thick
                grd.Cell(grd.Rows - 1, 4).Text = Math.Abs(tot).ToString("0.00")
                grd.Cell(grd.Rows - 1, 4).Border(EdgeEnum.Top) = LineStyleEnum.Thick
                cdt = cdt + Math.Abs(tot)
            Else
                grd.Cell(grd.Rows - 1, 1).Text = "To Gross Profit"
                grd.Cell(grd.Rows - 1, 2).Border(EdgeEnum.Bottom) = LineStyleEnum.Thick
                grd.Cell(grd.Rows - 1, 2).Text = tot.ToString("0.00")
                grd.Cell(grd.Rows - 1, 2).Border(EdgeEnum.Top) = LineStyleEnum.Thick
            End If
        End If
        ' Spacer row, then the subtotal row with both side totals, which include the gross figure
        ' when it was added.
        grd.Rows = grd.Rows + 1
        grd.Rows = grd.Rows + 1
        grd.Cell(grd.Rows - 1, 1).Border(EdgeEnum.Bottom) = LineStyleEnum.Thick
        grd.Cell(grd.Rows - 1, 2).Border(EdgeEnum.Bottom) = LineStyleEnum.Thick
        grd.Cell(grd.Rows - 1, 2).Text = dbt.ToString("0.00")
        grd.Cell(grd.Rows - 1, 2).Border(EdgeEnum.Top) = LineStyleEnum.Double

        grd.Cell(grd.Rows - 1, 3).Border(EdgeEnum.Bottom) = LineStyleEnum.Thick
        grd.Cell(grd.Rows - 1, 4).Border(EdgeEnum.Bottom) = LineStyleEnum.Thick
        grd.Cell(grd.Rows - 1, 4).Text = cdt.ToString("0.00")
        grd.Cell(grd.Rows - 1, 4).Border(EdgeEnum.Top) = LineStyleEnum.Double

        ' The indirect section starts on the row after the subtotal, and both side cursors begin
        ' there.
        Dim IndRno As Integer = grd.Rows
        lno = IndRno
        ' An indirect expense balance is debits minus credits, like the direct expenses.
        sql = "SELECT [tblAccountGroup].[AccountGroupID],[tblAccountGroup].[AccountGroup],SUM([AmountD])-SUM([AmountC]) AS Balance FROM [tblAccounts],[tblLedger],[tblAccountGroup] " & _
                                   " WHERE [tblAccounts].[DrLID] = [tblLedger].[LedgerID] " & _
                                   " AND [tblLedger].[AccountGroupID]= [tblAccountGroup].[AccountGroupID] AND [tblAccountGroup].[BaseGroup]='Indirect Expense'" & _
                                          " AND [tblAccounts].[TrDate] BETWEEN '" & DFrom & "' AND '" & DTo & "'  GROUP BY [tblAccountGroup].[AccountGroup],[tblAccountGroup].[AccountGroupID]"
        dtBal = obj.GetDataTable(sql)
        Dim GrpIdx As Boolean
        If dtBal.Rows.Count > 0 Then
            GrpIdx = True
        End If
        For Each dr In dtBal.Rows
            If lno > grd.Rows - 1 Then grd.Rows = grd.Rows + 1
            grd.Cell(lno, 1).Text = dr("AccountGroup").ToString
            grd.Cell(lno, 6).Text = "GROUP"
            If Not String.IsNullOrEmpty(dr("Balance").ToString) Then grd.Cell(lno, 2).Text = Val(dr("Balance")).ToString("0.00")
            lno = lno + 1
            If Detail = True Then
                sql = "SELECT [tblLedger].[LedgerName],SUM([AmountD])-SUM([AmountC]) AS Balance FROM [tblAccounts],[tblLedger] WHERE [tblAccounts].[DrLID] = [tblLedger].[LedgerID] " & _
                                      " AND [tblLedger].[AccountGroupID]=" & dr("AccountGroupID").ToString & " AND [tblAccounts].[TrDate] BETWEEN '" & DFrom & "' AND '" & DTo & "' GROUP BY [tblLedger].[LedgerName]"
                Dim dtLdg As DataTable = obj.GetDataTable(sql)
                For Each drL In dtLdg.Rows
                    If lno > grd.Rows - 1 Then grd.Rows = grd.Rows + 1
                    grd.Cell(lno, 1).Text = ">" & drL("LedgerName").ToString
                    If Not String.IsNullOrEmpty(drL("Balance").ToString) Then grd.Cell(lno, 2).Text = Val(drL("Balance")).ToString("0.00")
                    lno = lno + 1
                Next
            End If
        Next

        lno = IndRno
        ' An indirect income balance is credits minus debits; the right-side cursor restarts at
        ' IndRno.
        sql = "SELECT [tblAccountGroup].[AccountGroupID],[tblAccountGroup].[AccountGroup],SUM([AmountC])-SUM([AmountD]) AS Balance FROM [tblAccounts],[tblLedger],[tblAccountGroup] " & _
                                    " WHERE [tblAccounts].[DrLID] = [tblLedger].[LedgerID] " & _
                                    " AND [tblLedger].[AccountGroupID]= [tblAccountGroup].[AccountGroupID] AND [tblAccountGroup].[BaseGroup]='Indirect Income'" & _
                                           " AND [tblAccounts].[TrDate] BETWEEN '" & DFrom & "' AND '" & DTo & "' GROUP BY [tblAccountGroup].[AccountGroup],[tblAccountGroup].[AccountGroupID]"
        dtBal = obj.GetDataTable(sql)
        Dim GrpIncx As Boolean
        If dtBal.Rows.Count > 0 Then
            GrpIncx = True
        End If
        For Each dr In dtBal.Rows
            If lno > grd.Rows - 1 Then grd.Rows = grd.Rows + 1
            grd.Cell(lno, 3).Text = dr("AccountGroup").ToString
            grd.Cell(lno, 7).Text = "GROUP"
            If Not String.IsNullOrEmpty(dr("Balance").ToString) Then grd.Cell(lno, 4).Text = Val(dr("Balance")).ToString("0.00")
            lno = lno + 1
            If Detail = True Then
                sql = "SELECT [tblLedger].[LedgerName],SUM([AmountC])-SUM([AmountD]) AS Balance FROM [tblAccounts],[tblLedger] WHERE [tblAccounts].[DrLID] = [tblLedger].[LedgerID] " & _
                                      " AND [tblLedger].[AccountGroupID]=" & dr("AccountGroupID").ToString & " AND [tblAccounts].[TrDate] BETWEEN '" & DFrom & "' AND '" & DTo & "' GROUP BY [tblLedger].[LedgerName]"
                Dim dtLdg As DataTable = obj.GetDataTable(sql)
                For Each drL In dtLdg.Rows
                    If lno > grd.Rows - 1 Then grd.Rows = grd.Rows + 1
                    grd.Cell(lno, 3).Text = ">" & drL("LedgerName").ToString
                    If Not String.IsNullOrEmpty(drL("Balance").ToString) Then grd.Cell(lno, 4).Text = Val(drL("Balance")).ToString("0.00")
                    lno = lno + 1
                Next
            End If
        Next
        ' Net profit is computed over every tagged row in the grid, direct and indirect together,
        ' so it equals all incomes and closing stock minus all expenses and opening stock.
        ' Example: right 1300 and left 1100 give "Net Profit 200.00".
        dbt = 0
        cdt = 0
        For i As Integer = 1 To grd.Rows - 1
            If grd.Cell(i, 6).Text = "GROUP" Then dbt = dbt + Val(grd.Cell(i, 2).Text)
            If grd.Cell(i, 7).Text = "GROUP" Then cdt = cdt + Val(grd.Cell(i, 4).Text)
        Next

        If GrpIdx = True Or GrpIncx = True Then
            grd.Rows = grd.Rows + 1
            Dim tot1 As Double = cdt - dbt
            If tot1 > 0 Then
                grd.Cell(grd.Rows - 1, 1).Text = "Net Profit"
                grd.Cell(grd.Rows - 1, 2).Border(EdgeEnum.Bottom) = LineStyleEnum.Thick
                grd.Cell(grd.Rows - 1, 2).Text = Math.Abs(tot1).ToString("0.00")
                grd.Cell(grd.Rows - 1, 2).Border(EdgeEnum.Top) = LineStyleEnum.Thick
                dbt = dbt + Math.Abs(tot1)
            ElseIf tot1 < 0 Then
                grd.Cell(grd.Rows - 1, 3).Text = "Net Loss"
                grd.Cell(grd.Rows - 1, 4).Border(EdgeEnum.Bottom) = LineStyleEnum.Thick
                grd.Cell(grd.Rows - 1, 4).Text = Math.Abs(tot1).ToString("0.00")
                grd.Cell(grd.Rows - 1, 4).Border(EdgeEnum.Top) = LineStyleEnum.Thick
                cdt = cdt + Math.Abs(tot1)
            Else
                grd.Cell(grd.Rows - 1, 1).Text = "Net Profit"
                grd.Cell(grd.Rows - 1, 2).Border(EdgeEnum.Bottom) = LineStyleEnum.Thick
                grd.Cell(grd.Rows - 1, 2).Text = tot1.ToString("0.00")
                grd.Cell(grd.Rows - 1, 2).Border(EdgeEnum.Top) = LineStyleEnum.Thick
            End If
        End If
        ' The final total row is written only when there are indirect groups; otherwise the report
        ' ends at the gross subtotal.
        If GrpIdx = True Or GrpIncx = True Then
            grd.Rows = grd.Rows + 1
            grd.Rows = grd.Rows + 1
            grd.Cell(grd.Rows - 1, 1).Border(EdgeEnum.Bottom) = LineStyleEnum.Thick
            grd.Cell(grd.Rows - 1, 1).Text = ""
            grd.Cell(grd.Rows - 1, 2).Text = dbt.ToString("0.00")

            grd.Cell(grd.Rows - 1, 3).Border(EdgeEnum.Bottom) = LineStyleEnum.Thick
            grd.Cell(grd.Rows - 1, 3).Text = ""
            grd.Cell(grd.Rows - 1, 4).Text = cdt.ToString("0.00")
            grd.Cell(grd.Rows - 1, 2).Border(EdgeEnum.Bottom) = LineStyleEnum.Thick
            grd.Cell(grd.Rows - 1, 2).FontBold = True
            grd.Cell(grd.Rows - 1, 2).Border(EdgeEnum.Top) = LineStyleEnum.Double

            grd.Cell(grd.Rows - 1, 4).Border(EdgeEnum.Bottom) = LineStyleEnum.Thick
            grd.Cell(grd.Rows - 1, 4).FontBold = True
            grd.Cell(grd.Rows - 1, 4).Border(EdgeEnum.Top) = LineStyleEnum.Double
        End If

        grd.Rows = grd.Rows + 1
    End Sub
    ''' <summary>
    ''' Computes the same net result as ProfitLoss without touching the grid: (direct and indirect
    ''' income plus closing stock) minus (direct and indirect expenses plus opening stock), over
    ''' DFrom to DTo. Each group balance is rounded to two decimals before adding. Example: income
    ''' 1000, closing stock 300, expenses 900 and opening stock 200 give 200. On error it shows the
    ''' message and returns 0.
    ''' </summary>
    Public Function GetPL() As Double
        Try
            Dim sql As String
            Dim dtBal As New DataTable
            Dim OSv, OPur As Double

            sql = "SELECT DISTINCT tblItemMaster.ItemName AS [Item Name],tblItemMaster.ItemCode AS [Item Code]," & _
                        "SUM(tblStockHistory.QtyIN-tblStockHistory.QtyOut) AS Qty,[tblItemMaster].[Unit]," & _
                        "AVG([tblStockHistory].[PRate]) AS Cost," & _
                        "(SUM(tblStockHistory.QtyIN-tblStockHistory.QtyOut)* AVG([tblStockHistory].[PRate])) AS Value " & _
                    " FROM tblItemMaster,tblStockHistory " & _
                    "WHERE [tblStockHistory].ItemID=[tblItemMaster].ItemID " & _
                    " AND [VchDate]<'" & DFrom & "' GROUP BY tblItemMaster.ItemName,tblItemMaster.ItemCode,[tblItemMaster].[Unit]"
            dtBal = obj.GetDataTable(sql)
            For Each dr As DataRow In dtBal.Rows
                OPur = OPur + Val(dr("Value"))
            Next

            sql = "SELECT DISTINCT tblItemMaster.ItemName AS [Item Name],tblItemMaster.ItemCode AS [Item Code]," & _
                        "SUM(tblStockHistory.QtyIN-tblStockHistory.QtyOut) AS Qty,[tblItemMaster].[Unit]," & _
                        "AVG([tblStockHistory].[PRate]) AS Cost," & _
                        "(SUM(tblStockHistory.QtyIN-tblStockHistory.QtyOut)* AVG([tblStockHistory].[PRate])) AS Value " & _
                    " FROM tblItemMaster,tblStockHistory " & _
                    "WHERE tblStockHistory.ItemID=tblItemMaster.ItemID " & _
                    " AND VchDate BETWEEN '" & DFrom & "' AND '" & DTo & "' GROUP BY tblItemMaster.ItemName,tblItemMaster.ItemCode,[tblItemMaster].[Unit]"
            dtBal = obj.GetDataTable(sql)
            For Each dr As DataRow In dtBal.Rows
                OSv = OSv + Val(dr("Value"))
            Next

            sql = "SELECT [tblAccountGroup].[AccountGroupID],[tblAccountGroup].[AccountGroup],SUM([AmountD])-SUM([AmountC]) AS Balance FROM [tblAccounts],[tblLedger],[tblAccountGroup] " & _
                                        " WHERE [tblAccounts].[DrLID] = [tblLedger].[LedgerID] " & _
                                        " AND [tblLedger].[AccountGroupID]= [tblAccountGroup].[AccountGroupID] AND [tblAccountGroup].[BaseGroup]='Direct Expense'" & _
                                               " AND [tblAccounts].[TrDate] BETWEEN '" & DFrom & "' AND '" & DTo & "' GROUP BY [tblAccountGroup].[AccountGroup],[tblAccountGroup].[AccountGroupID]"
            dtBal = obj.GetDataTable(sql)


            Dim Fexpx As Double
            For Each dr In dtBal.Rows
                ' Direct and indirect expenses are added into the same total.
                If Not String.IsNullOrEmpty(dr("Balance").ToString) Then Fexpx = Fexpx + Val(dr("Balance")).ToString("0.00")
            Next

            sql = "SELECT [tblAccountGroup].[AccountGroupID],[tblAccountGroup].[AccountGroup],SUM([AmountD])-SUM([AmountC]) AS Balance FROM [tblAccounts],[tblLedger],[tblAccountGroup] " & _
                                    " WHERE [tblAccounts].[DrLID] = [tblLedger].[LedgerID] " & _
                                    " AND [tblLedger].[AccountGroupID]= [tblAccountGroup].[AccountGroupID] AND [tblAccountGroup].[BaseGroup]='Indirect Expense'" & _
                                           " AND [tblAccounts].[TrDate] BETWEEN '" & DFrom & "' AND '" & DTo & "'  GROUP BY [tblAccountGroup].[AccountGroup],[tblAccountGroup].[AccountGroupID]"
            dtBal = obj.GetDataTable(sql)

            For Each dr In dtBal.Rows
                If Not String.IsNullOrEmpty(dr("Balance").ToString) Then Fexpx = Fexpx + Val(dr("Balance")).ToString("0.00")
            Next


            sql = "SELECT [tblAccountGroup].[AccountGroupID],[tblAccountGroup].[AccountGroup],SUM([AmountC])-SUM([AmountD]) AS Balance FROM [tblAccounts],[tblLedger],[tblAccountGroup] " & _
                                        " WHERE [tblAccounts].[DrLID] = [tblLedger].[LedgerID]" & _
                                        " AND [tblLedger].[AccountGroupID]= [tblAccountGroup].[AccountGroupID] AND [tblAccountGroup].[BaseGroup]='Direct Income'" & _
                                               " AND [tblAccounts].[TrDate] BETWEEN '" & DFrom & "' AND '" & DTo & "' GROUP BY [tblAccountGroup].[AccountGroup],[tblAccountGroup].[AccountGroupID]"
            dtBal = obj.GetDataTable(sql)
            Dim Incx As Double
            For Each dr In dtBal.Rows
                If Not String.IsNullOrEmpty(dr("Balance").ToString) Then Incx = Incx + Val(dr("Balance")).ToString("0.00")
            Next

            sql = "SELECT [tblAccountGroup].[AccountGroupID],[tblAccountGroup].[AccountGroup],SUM([AmountC])-SUM([AmountD]) AS Balance FROM [tblAccounts],[tblLedger],[tblAccountGroup] " & _
                                        " WHERE [tblAccounts].[DrLID] = [tblLedger].[LedgerID]" & _
                                        " AND [tblLedger].[AccountGroupID]= [tblAccountGroup].[AccountGroupID] AND [tblAccountGroup].[BaseGroup]='Indirect Income'" & _
                                               " AND [tblAccounts].[TrDate] BETWEEN '" & DFrom & "' AND '" & DTo & "' GROUP BY [tblAccountGroup].[AccountGroup],[tblAccountGroup].[AccountGroupID]"
            dtBal = obj.GetDataTable(sql)

            For Each dr As DataRow In dtBal.Rows
                If Not String.IsNullOrEmpty(dr("Balance").ToString) Then Incx = Incx + Val(dr("Balance")).ToString("0.00")
            Next

            ' Closing stock and income raise the result, and expenses and opening stock lower it.
            Dim netPL As Double = (Incx + OSv) - (Fexpx + OPur)
            GetPL = netPL

        Catch ex As Exception
            MsgBox(ex.Message)
            Return 0
        End Try
    End Function

    ''' <summary>
    ''' Balance sheet for DFrom to DTo. Capital, long-term and current liability groups (credits
    ''' minus debits) go down the left from row 6, and current and fixed asset groups (debits minus
    ''' credits) down the right from row 6. A row with the GetPL profit on the left and stock in
    ''' hand on the right follows, then a balancing difference row when the sides differ, then the
    ''' totals.
    ''' </summary>
    Public Sub BalanceSheet()
        Dim Rows As Integer = grd.Rows

        SetWindow()
        Dim qry As String
        Dim tbl As DataTable
        Dim Detail As Boolean
        ' Detail mode adds ledger rows under each group on the same side, untagged so they stay
        ' out of the totals.
        If Tpe = "Detail" Then Detail = True

        qry = "SELECT [tblAccountGroup].[AccountGroupID],[tblAccountGroup].[AccountGroup],SUM([AmountC])-SUM([AmountD]) AS Balance FROM [tblAccounts],[tblLedger],[tblAccountGroup] " & _
                                    " WHERE [tblAccounts].[DrLID] = [tblLedger].[LedgerID] " & _
                                    " AND [tblLedger].[AccountGroupID]= [tblAccountGroup].[AccountGroupID] AND [tblAccountGroup].[BaseGroup]='Capital'" & _
                                           " AND [tblAccounts].[TrDate] BETWEEN '" & DFrom & "' AND '" & DTo & "' GROUP BY [tblAccountGroup].[AccountGroup],[tblAccountGroup].[AccountGroupID]"
        tbl = obj.GetDataTable(qry)
        ' Row 6 is the first row after the header block SetWindow builds.
        Dim rNo As Integer = 6
        For Each dr In tbl.Rows
            If rNo > grd.Rows - 1 Then grd.Rows = grd.Rows + 1
            grd.Cell(rNo, 1).Text = dr("AccountGroup").ToString
            grd.Cell(rNo, 6).Text = "GROUP"
            If Not String.IsNullOrEmpty(dr("Balance").ToString) Then grd.Cell(rNo, 2).Text = Val(dr("Balance")).ToString("0.00")
            rNo = rNo + 1
            If Detail = True Then
                qry = "SELECT [tblLedger].[LedgerName],SUM([AmountC])-SUM([AmountD]) AS Balance FROM [tblAccounts],[tblLedger] WHERE [tblAccounts].[DrLID] = [tblLedger].[LedgerID] " & _
                                        " AND [tblLedger].[AccountGroupID]=" & dr("AccountGroupID").ToString & " AND [tblAccounts].[TrDate] BETWEEN '" & DFrom & "' AND '" & DTo & "' GROUP BY [tblLedger].[LedgerName]"
                Dim tblLdg As DataTable = obj.GetDataTable(qry)
                For Each drL In tblLdg.Rows
                    If rNo > grd.Rows - 1 Then grd.Rows = grd.Rows + 1
                    grd.Cell(rNo, 1).Text = ">" & drL("LedgerName").ToString
                    If Not String.IsNullOrEmpty(drL("Balance").ToString) Then grd.Cell(rNo, 2).Text = Val(drL("Balance")).ToString("0.00")
                    rNo = rNo + 1
                Next

            End If
        Next
        ' Long-term liabilities continue on the left from where the capital groups ended.
        qry = "SELECT [tblAccountGroup].[AccountGroupID],[tblAccountGroup].[AccountGroup],SUM([AmountC])-SUM([AmountD]) AS Balance FROM [tblAccounts],[tblLedger],[tblAccountGroup] " & _
                                    " WHERE [tblAccounts].[DrLID] = [tblLedger].[LedgerID] " & _
                                    " AND [tblLedger].[AccountGroupID]= [tblAccountGroup].[AccountGroupID] AND [tblAccountGroup].[BaseGroup]='Longterm Liability'" & _
                                           " AND [tblAccounts].[TrDate] BETWEEN '" & DFrom & "' AND '" & DTo & "' GROUP BY [tblAccountGroup].[AccountGroup],[tblAccountGroup].[AccountGroupID]"
        tbl = obj.GetDataTable(qry)
        For Each dr In tbl.Rows
            If rNo > grd.Rows - 1 Then grd.Rows = grd.Rows + 1
            grd.Cell(rNo, 1).Text = dr("AccountGroup").ToString
            grd.Cell(rNo, 6).Text = "GROUP"
            If Not String.IsNullOrEmpty(dr("Balance").ToString) Then grd.Cell(rNo, 2).Text = Val(dr("Balance")).ToString("0.00")
            rNo = rNo + 1
            If Detail = True Then
                qry = "SELECT [tblLedger].[LedgerName],SUM([AmountC])-SUM([AmountD]) AS Balance FROM [tblAccounts],[tblLedger] WHERE [tblAccounts].[DrLID] = [tblLedger].[LedgerID] " & _
                                        " AND [tblLedger].[AccountGroupID]=" & dr("AccountGroupID").ToString & " AND [tblAccounts].[TrDate] BETWEEN '" & DFrom & "' AND '" & DTo & "' GROUP BY [tblLedger].[LedgerName]"
                Dim tblLdg As DataTable = obj.GetDataTable(qry)
                For Each drL In tblLdg.Rows
                    If rNo > grd.Rows - 1 Then grd.Rows = grd.Rows + 1
                    grd.Cell(rNo, 1).Text = ">" & drL("LedgerName").ToString
                    If Not String.IsNullOrEmpty(drL("Balance").ToString) Then grd.Cell(rNo, 2).Text = Val(drL("Balance")).ToString("0.00")
                    rNo = rNo + 1
                Next

            End If
        Next

        ' Current liabilities continue the same left-side cursor.
        qry = "SELECT [tblAccountGroup].[AccountGroupID],[tblAccountGroup].[AccountGroup],SUM([AmountC])-SUM([AmountD]) AS Balance FROM [tblAccounts],[tblLedger],[tblAccountGroup] " & _
                                   " WHERE [tblAccounts].[DrLID] = [tblLedger].[LedgerID] " & _
                                   " AND [tblLedger].[AccountGroupID] = [tblAccountGroup].[AccountGroupID] AND [tblAccountGroup].[BaseGroup]='Current Liability'" & _
                                          " AND [tblAccounts].[TrDate] BETWEEN '" & DFrom & "' AND '" & DTo & "' GROUP BY [tblAccountGroup].[AccountGroup],[tblAccountGroup].[AccountGroupID]"
        tbl = obj.GetDataTable(qry)
        For Each dr In tbl.Rows
            If rNo > grd.Rows - 1 Then grd.Rows = grd.Rows + 1
            grd.Cell(rNo, 1).Text = dr("AccountGroup").ToString
            grd.Cell(rNo, 6).Text = "GROUP"
            If Not String.IsNullOrEmpty(dr("Balance").ToString) Then grd.Cell(rNo, 2).Text = Val(dr("Balance")).ToString("0.00")
            rNo = rNo + 1
            If Detail = True Then
                qry = "SELECT [tblLedger].[LedgerName],SUM([AmountC])-SUM([AmountD]) AS Balance FROM [tblAccounts],[tblLedger] WHERE [tblAccounts].[DrLID] = [tblLedger].[LedgerID] " & _
                                        " AND [tblLedger].[AccountGroupID]=" & dr("AccountGroupID").ToString & " AND [tblAccounts].[TrDate] BETWEEN '" & DFrom & "' AND '" & DTo & "' GROUP BY [tblLedger].[LedgerName]"
                Dim tblLdg As DataTable = obj.GetDataTable(qry)
                For Each drL In tblLdg.Rows
                    If rNo > grd.Rows - 1 Then grd.Rows = grd.Rows + 1
                    grd.Cell(rNo, 1).Text = ">" & drL("LedgerName").ToString
                    If Not String.IsNullOrEmpty(drL("Balance").ToString) Then grd.Cell(rNo, 2).Text = Val(drL("Balance")).ToString("0.00")
                    rNo = rNo + 1
                Next

            End If
        Next
        ' The asset side restarts at row 6, level with the first liability.
        rNo = 6
        qry = "SELECT [tblAccountGroup].[AccountGroupID],[tblAccountGroup].[AccountGroup],SUM([AmountD])-SUM([AmountC]) AS Balance FROM [tblAccounts],[tblLedger],[tblAccountGroup] " & _
                                 " WHERE [tblAccounts].[DrLID] = [tblLedger].[LedgerID]" & _
                                 " AND [tblLedger].[AccountGroupID]= [tblAccountGroup].[AccountGroupID] AND [tblAccountGroup].[BaseGroup]='Current Asset'" & _
                                        " AND [tblAccounts].[TrDate] BETWEEN '" & DFrom & "' AND '" & DTo & "' GROUP BY [tblAccountGroup].[AccountGroup],[tblAccountGroup].[AccountGroupID]"
        tbl = obj.GetDataTable(qry)
        For Each dr In tbl.Rows
            If rNo > grd.Rows - 1 Then grd.Rows = grd.Rows + 1
            grd.Cell(rNo, 3).Text = dr("AccountGroup").ToString
            grd.Cell(rNo, 7).Text = "GROUP"
            If Not String.IsNullOrEmpty(dr("Balance").ToString) Then grd.Cell(rNo, 4).Text = Val(dr("Balance")).ToString("0.00")
            rNo = rNo + 1
            If Detail = True Then
                qry = "SELECT [tblLedger].[LedgerName],SUM([AmountD])-SUM([AmountC]) AS Balance FROM [tblAccounts],[tblLedger] WHERE [tblAccounts].[DrLID] = [tblLedger].[LedgerID] " & _
                                        " AND [tblLedger].[AccountGroupID]=" & dr("AccountGroupID").ToString & " AND [tblAccounts].[TrDate] BETWEEN '" & DFrom & "' AND '" & DTo & "' GROUP BY [tblLedger].[LedgerName]"
                Dim tblLdg As DataTable = obj.GetDataTable(qry)
                For Each drL In tblLdg.Rows
                    If rNo > grd.Rows - 1 Then grd.Rows = grd.Rows + 1
                    grd.Cell(rNo, 3).Text = ">" & drL("LedgerName").ToString
                    If Not String.IsNullOrEmpty(drL("Balance").ToString) Then grd.Cell(rNo, 4).Text = Val(drL("Balance")).ToString("0.00")
                    rNo = rNo + 1
                Next

            End If
        Next

        ' Fixed assets continue the right-side cursor after the current assets.
        qry = "SELECT [tblAccountGroup].[AccountGroupID],[tblAccountGroup].[AccountGroup],SUM([AmountD])-SUM([AmountC]) AS Balance FROM [tblAccounts],[tblLedger],[tblAccountGroup] " & _
                               " WHERE [tblAccounts].[DrLID] = [tblLedger].[LedgerID]" & _
                               " AND [tblLedger].[AccountGroupID]=[tblAccountGroup].[AccountGroupID] AND [tblAccountGroup].[BaseGroup]='Fixed Asset'" & _
                                      " AND [tblAccounts].[TrDate] BETWEEN '" & DFrom & "' AND '" & DTo & "' GROUP BY [tblAccountGroup].[AccountGroup],[tblAccountGroup].[AccountGroupID]"
        tbl = obj.GetDataTable(qry)
        For Each dr In tbl.Rows
            If rNo > grd.Rows - 1 Then grd.Rows = grd.Rows + 1
            grd.Cell(rNo, 3).Text = dr("AccountGroup").ToString
            grd.Cell(rNo, 7).Text = "GROUP"
            If Not String.IsNullOrEmpty(dr("Balance").ToString) Then grd.Cell(rNo, 4).Text = Val(dr("Balance")).ToString("0.00")
            rNo = rNo + 1
            If Detail = True Then
                qry = "SELECT [tblLedger].[LedgerName],SUM([AmountD])-SUM([AmountC]) AS Balance FROM [tblAccounts],[tblLedger] WHERE [tblAccounts].[DrLID] = [tblLedger].[LedgerID] " & _
                                        " AND [tblLedger].[AccountGroupID]=" & dr("AccountGroupID").ToString & " AND [tblAccounts].[TrDate] BETWEEN '" & DFrom & "' AND '" & DTo & "' GROUP BY [tblLedger].[LedgerName]"
                Dim tblLdg As DataTable = obj.GetDataTable(qry)
                For Each drL In tblLdg.Rows
                    If rNo > grd.Rows - 1 Then grd.Rows = grd.Rows + 1
                    grd.Cell(rNo, 3).Text = ">" & drL("LedgerName").ToString
                    If Not String.IsNullOrEmpty(drL("Balance").ToString) Then grd.Cell(rNo, 4).Text = Val(drL("Balance")).ToString("0.00")
                    rNo = rNo + 1
                Next

            End If
        Next

        ' Profit uses the same DFrom and DTo fields as this report. The row is appended below the
        ' longer side and is tagged on the left.
        Dim prf As Double = GetPL()
        grd.Rows = grd.Rows + 1
        grd.Cell(grd.Rows - 1, 1).Text = "PROFIT"
        grd.Cell(grd.Rows - 1, 2).Text = prf.ToString("0.00")
        grd.Cell(grd.Rows - 1, 6).Text = "GROUP"

        Dim CSv As Double
        ' Stock in hand is valued from movements within the range, the same way ProfitLoss values
        ' closing stock. It shares the profit row on the right side.
        qry = "SELECT DISTINCT tblItemMaster.ItemName AS [Item Name],tblItemMaster.ItemCode AS [Item Code]," & _
                    "SUM(tblStockHistory.QtyIN-tblStockHistory.QtyOut) AS Qty,[tblItemMaster].[Unit]," & _
                    "AVG([tblStockHistory].[PRate]) AS Cost," & _
                    "(SUM(tblStockHistory.QtyIN-tblStockHistory.QtyOut)* AVG([tblStockHistory].[PRate])) AS Value " & _
                " FROM tblItemMaster,tblStockHistory " & _
                "WHERE tblStockHistory.ItemID=tblItemMaster.ItemID " & _
                " AND VchDate BETWEEN '" & DFrom & "' AND '" & DTo & "' GROUP BY tblItemMaster.ItemName,tblItemMaster.ItemCode,[tblItemMaster].[Unit]"
        tbl = obj.GetDataTable(qry)
        For Each dr As DataRow In tbl.Rows
            CSv = CSv + Val(dr("Value"))
        Next
        grd.Cell(grd.Rows - 1, 3).Text = "Stock In Hand"
        grd.Cell(grd.Rows - 1, 4).Text = CSv.ToString("0.00")
        grd.Cell(grd.Rows - 1, 7).Text = "GROUP"

        Dim dbt, cdt As Double
        dbt = 0
        cdt = 0
        For i As Integer = 1 To grd.Rows - 1
            If grd.Cell(i, 6).Text = "GROUP" Then dbt = dbt + Val(grd.Cell(i, 2).Text)
            If grd.Cell(i, 7).Text = "GROUP" Then cdt = cdt + Val(grd.Cell(i, 4).Text)
        Next
        ' The difference is assets minus liabilities, profit included. When it is non-zero, it is
        ' added on the liabilities side so the two totals agree. Example: assets 5000 and
        ' liabilities 4800 add a 200.00 row; a negative difference is written as a negative
        ' amount.
        If dbt > 0 Or dbt < 0 Or cdt > 0 Or cdt < 0 Then
            Dim Oloss As Double
            Oloss = cdt - dbt
            If Not Oloss = 0 Then
                grd.Rows = grd.Rows + 1
                grd.Cell(grd.Rows - 1, 1).Text = "Difference In Opening Balance"
                grd.Cell(grd.Rows - 1, 2).Text = Oloss.ToString("0.00")
                grd.Cell(grd.Rows - 1, 6).Text = "GROUP"
            End If
        End If

        ' Totals are recomputed so that they include the difference row.
        dbt = 0
        cdt = 0
        For i As Integer = 1 To grd.Rows - 1
            If grd.Cell(i, 6).Text = "GROUP" Then dbt = dbt + Val(grd.Cell(i, 2).Text)
            If grd.Cell(i, 7).Text = "GROUP" Then cdt = cdt + Val(grd.Cell(i, 4).Text)
        Next
        ' Spacer row, then the totals row with both side totals.
        grd.Rows = grd.Rows + 1
        grd.Rows = grd.Rows + 1

        grd.Cell(grd.Rows - 1, 1).Border(EdgeEnum.Bottom) = LineStyleEnum.Thick
        grd.Cell(grd.Rows - 1, 1).Text = ""
        grd.Cell(grd.Rows - 1, 2).Text = dbt.ToString("0.00")

        grd.Cell(grd.Rows - 1, 3).Border(EdgeEnum.Bottom) = LineStyleEnum.Thick
        grd.Cell(grd.Rows - 1, 3).Text = ""
        grd.Cell(grd.Rows - 1, 4).Text = cdt.ToString("0.00")
        grd.Cell(grd.Rows - 1, 2).Border(EdgeEnum.Bottom) = LineStyleEnum.Thick
        grd.Cell(grd.Rows - 1, 2).FontBold = True
        grd.Cell(grd.Rows - 1, 2).Border(EdgeEnum.Top) = LineStyleEnum.Double

        grd.Cell(grd.Rows - 1, 4).Border(EdgeEnum.Bottom) = LineStyleEnum.Thick
        grd.Cell(grd.Rows - 1, 4).FontBold = True
        grd.Cell(grd.Rows - 1, 4).Border(EdgeEnum.Top) = LineStyleEnum.Double

        grd.Rows = grd.Rows + 1

    End Sub
    ''' <summary>
    ''' Rebuilds the daybook from the current picker values; Daybook clears the previous rows first.
    ''' </summary>
    Private Sub btnShow_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnShow.Click
        Daybook()
    End Sub

    Private Sub ToolStrip_ItemClicked(ByVal sender As System.Object, ByVal e As System.Windows.Forms.ToolStripItemClickedEventArgs) Handles ToolStrip.ItemClicked

    End Sub
End Class
