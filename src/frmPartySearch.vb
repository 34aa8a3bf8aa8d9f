' A search window that lists customer or supplier ledgers whose names match the typed text,
' filling the grid dgv. LoadWindow must be called before any search, because every ledger query
' embeds the AccGroupId it sets. Typing runs a prefix search and falls back to a word-start search
' when nothing matches. The Search button runs the prefix search alone. When chkBalance is
' checked, each listed ledger also gets a balance from a second query.
Imports Trader.clsdbConnect

Public Class frmPartySearch
    Private obj As New clsdbConnect("")
    ''' <summary>
    ''' Set only by LoadWindow and joined unquoted into SQL, so it must hold numeric text.
    ''' </summary>
    Private AccGroupId As String

    Private Sub frmPartySearch_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        ' Lets the form's KeyDown handler see Escape even while the textbox or grid has focus.
        Me.KeyPreview = True
    End Sub

    Private Sub txtItem_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtItem.TextChanged
        ' Prefix match: typing "ram" lists names starting with "ram". Single quotes are doubled,
        ' so O'Neil becomes O''Neil inside the SQL literal.
        Dim Qry As String = "SELECT [LedgerID],[LedgerName],[AliasName],[AccountGroup],[CreditLimit],[CreditDays],[PhoneNo],[MobileNo] FROM [tblLedger] WHERE [AccountGroupID]=" & AccGroupId & " AND [LedgerName] LIKE '" & txtItem.Text.Replace("'", "''") & "%'"
        Dim Dt As DataTable = obj.GetDataTable(Qry)
        dgv.Rows.Clear()
        ' Records whether the prefix search added any row, which decides whether the fallback
        ' runs.
        Dim Flg As Boolean = False
        For Each r As DataRow In Dt.Rows
            dgv.Rows.Add()
            dgv.Rows(dgv.Rows.Count - 1).Cells("PartyID").Value = r("LedgerID").ToString
            dgv.Rows(dgv.Rows.Count - 1).Cells("PartyName").Value = r("LedgerName").ToString
            dgv.Rows(dgv.Rows.Count - 1).Cells("CreditLimit").Value = r("CreditLimit").ToString
            dgv.Rows(dgv.Rows.Count - 1).Cells("CreditDays").Value = r("CreditDays").ToString
            dgv.Rows(dgv.Rows.Count - 1).Cells("MobileNo").Value = r("MobileNo").ToString
            If chkBalance.Checked Then
                ' The balance is total debits minus total credits over tblAccounts rows whose
                ' CrLID is this ledger. For example, debits of 500 and credits of 200 give 300.
                ' This costs one extra query per listed ledger.
                Qry = "SELECT SUM([AmountD])- SUM([AmountC]) AS Balance FROM [tblAccounts] WHERE [CrLID]=" & r("LedgerID").ToString
                Dim Dt2 As DataTable = obj.GetDataTable(Qry)
                For Each r2 As DataRow In Dt2.Rows
                    ' The aggregate returns a single row, so the cell is set once. A NULL sum,
                    ' when no rows match, shows as an empty cell through DBNull.ToString.
                    dgv.Rows(dgv.Rows.Count - 1).Cells("Balance").Value = r2("Balance").ToString
                Next
            End If
            Flg = True
        Next

        ' The fallback pattern '% text%' matches the text at the start of any later word, so
        ' "Shah" finds "Amit Shah".
        If Flg = False Then
            Qry = "SELECT [LedgerID],[LedgerName],[AliasName],[AccountGroup],[CreditLimit],[CreditDays],[PhoneNo],[MobileNo] FROM [tblLedger] WHERE [AccountGroupID]=" & AccGroupId & " AND [LedgerName] LIKE '% " & txtItem.Text.Replace("'", "''") & "%'"
            Dt = obj.GetDataTable(Qry)
            dgv.Rows.Clear()
            For Each r As DataRow In Dt.Rows
                dgv.Rows.Add()
                dgv.Rows(dgv.Rows.Count - 1).Cells("PartyID").Value = r("LedgerID").ToString
                dgv.Rows(dgv.Rows.Count - 1).Cells("PartyName").Value = r("LedgerName").ToString
                dgv.Rows(dgv.Rows.Count - 1).Cells("CreditLimit").Value = r("CreditLimit").ToString
                dgv.Rows(dgv.Rows.Count - 1).Cells("CreditDays").Value = r("CreditDays").ToString
                dgv.Rows(dgv.Rows.Count - 1).Cells("MobileNo").Value = r("MobileNo").ToString
                If chkBalance.Checked Then
                    Qry = "SELECT SUM([AmountD])- SUM([AmountC]) AS Balance FROM [tblAccounts] WHERE [CrLID]=" & r("LedgerID").ToString
                    Dim Dt2 As DataTable = obj.GetDataTable(Qry)
                    For Each r2 As DataRow In Dt2.Rows
                        dgv.Rows(dgv.Rows.Count - 1).Cells("Balance").Value = r2("Balance").ToString
                    Next
                End If
                Flg = True
            Next
        End If
    End Sub

    ''' <summary>
    ''' "Customer" maps to group 10 and "Supplier" to group 11. Any other value leaves AccGroupId
    ''' and the title unchanged.
    ''' </summary>
    Public Sub LoadWindow(ByVal Party As String)
        If Party = "Customer" Then
            AccGroupId = "10"
            Me.Text = "Customer Search"
        End If
        If Party = "Supplier" Then
            AccGroupId = "11"
            Me.Text = "Supplier Search"
        End If
    End Sub

    Private Sub frmItemSearch_Resize(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Resize
        ' Runs on every resize. It centres the form horizontally on frmMain less 7 pixels and
        ' places it 100 pixels above vertical centre. The Double results are rounded into the
        ' integer position.
        Me.Left = ((frmMain.Size.Width / 2) - Me.Size.Width / 2) - 7
        Me.Top = (frmMain.Size.Height / 2) - Me.Size.Height / 2 - 100
    End Sub

    Private Sub frmItemSearch_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles MyBase.KeyDown
        If e.KeyCode = System.Windows.Forms.Keys.Escape Then Me.Close()
    End Sub

    Private Sub btnClose_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
        Me.Close()
    End Sub

    Private Sub btnSearch_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnSearch.Click
        ' Unlike typing, this has no word-start fallback, so a prefix search with no matches
        ' leaves the grid empty.
        Dim Qry As String = "SELECT [LedgerID],[LedgerName],[AliasName],[AccountGroup],[CreditLimit],[CreditDays],[PhoneNo],[MobileNo] FROM [tblLedger] WHERE [AccountGroupID]=" & AccGroupId & " AND [LedgerName] LIKE '" & txtItem.Text.Replace("'", "''") & "%'"
        Dim Dt As DataTable = obj.GetDataTable(Qry)
        dgv.Rows.Clear()
        Dim Flg As Boolean = False
        For Each r As DataRow In Dt.Rows
            dgv.Rows.Add()
            dgv.Rows(dgv.Rows.Count - 1).Cells("PartyID").Value = r("LedgerID").ToString
            dgv.Rows(dgv.Rows.Count - 1).Cells("PartyName").Value = r("LedgerName").ToString
            dgv.Rows(dgv.Rows.Count - 1).Cells("CreditLimit").Value = r("CreditLimit").ToString
            dgv.Rows(dgv.Rows.Count - 1).Cells("CreditDays").Value = r("CreditDays").ToString
            dgv.Rows(dgv.Rows.Count - 1).Cells("MobileNo").Value = r("MobileNo").ToString
            If chkBalance.Checked Then
                Qry = "SELECT SUM([AmountD])- SUM([AmountC]) AS Balance FROM [tblAccounts] WHERE [CrLID]=" & r("LedgerID").ToString
                Dim Dt2 As DataTable = obj.GetDataTable(Qry)
                For Each r2 As DataRow In Dt2.Rows
                    dgv.Rows(dgv.Rows.Count - 1).Cells("Balance").Value = r2("Balance").ToString
                Next
            End If
            Flg = True
        Next


    End Sub
End Class
