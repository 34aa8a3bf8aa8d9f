''' <summary>
''' Creates or edits one row of tblLedger and, when the opening balance is above zero, posts a
''' matching pair of OpeningBalance rows to tblAccounts. A caller sets the mode through LoadWindow
''' before the form loads, because Load reads EditMode and RefId to decide whether to fill the
''' fields from the stored row. Saving, by button or F2, checks permission and name uniqueness,
''' validates the names, and runs an INSERT or UPDATE. For edits it then deletes the old
''' opening-balance rows before VoucherInsert writes new ones. After a successful save an edit
''' closes the form, while a new entry clears the fields for the next ledger.
''' </summary>
Public Class frmLedger
    Dim obj As New clsdbConnect("")

    Private EditMode As Boolean
    Private RefId As Integer

    ''' <summary>
    ''' F2 runs the same save path as the Save button, and Escape closes without saving.
    ''' </summary>
    Private Sub frmLedger_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles MyBase.KeyDown
        If e.KeyCode = Keys.F2 Then btnSave_Click(sender, e)
        If e.KeyCode = Keys.Escape Then Me.Close()
    End Sub
    Private Sub frmLedger_Load(sender As System.Object, e As System.EventArgs) Handles MyBase.Load
        ' The group list is filled before the edit branch so that assigning cboAccountGroup.Text
        ' below can match a loaded entry.
        FillItemData(cboAccountGroup, "SELECT [AccountGroupID],[AccountGroup] FROM [tblAccountGroup]", True)
        FillItemData(txtLedger, "SELECT [LedgerName] FROM [tblLedger]", True)

        If EditMode = True Then
            Dim ds As DataSet = obj.ExcuteSelectQuery("SELECT [LedgerName],[AliasName],[AccountGroup],[Type],[OpBalance] FROM [tblLedger] WHERE [LedgerId]=" & RefId)

            ' Every returned row is written into the same fields, so the last row wins; with no
            ' rows the fields keep their defaults.
            For Each row As DataRow In ds.Tables(0).Rows
                txtLedger.Text = row("LedgerName").ToString
                txtAliasName.Text = row("AliasName").ToString
                cboAccountGroup.Text = row("AccountGroup").ToString
                txtOpBalance.Text = row("OpBalance").ToString
                ' Any Type other than "Dr", including an empty value, is shown as creditor.
                If row("Type").ToString = "Dr" Then
                    chkDebitor.Checked = True
                    chkCreditor.Checked = False
                Else
                    chkDebitor.Checked = False
                    chkCreditor.Checked = True
                End If
            Next
        End If
    End Sub
    ''' <summary>
    ''' Doubles each single quote so the text can sit inside a quoted SQL literal, e.g. it's becomes
    ''' it''s.
    ''' </summary>
    Private Function SqlText(ByVal value As String) As String
        Return Replace(value, "'", "''")
    End Function
    Private Sub btnSave_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnSave.Click
        Try
            If EditMode Then
                ' The edit path passes 2 to CheckPermission and the new path passes 1; a refusal
                ' leaves the form as it is.
                If Not CheckPermission("Ledger", 2, True) Then Exit Sub
                ' Excluding the edited row's own LedgerId lets a ledger be saved again under its
                ' unchanged name.
                If obj.isExist("SELECT [LedgerName] FROM [tblLedger] WHERE [LedgerName] ='" & SqlText(txtLedger.Text) & "' AND [LedgerId]<>" & RefId) = True Then
                    MsgBox("Ledger already Exist")
                    Exit Sub
                End If
            Else
                If Not CheckPermission("Ledger", 1, True) Then Exit Sub
                ' New ledgers are checked here for a duplicate name. This check runs before the
                ' empty-name check below.
                If obj.isExist("SELECT [LedgerName] FROM [tblLedger] WHERE [LedgerName] ='" & SqlText(txtLedger.Text) & "'") = True Then
                    MsgBox("Ledger already Exist")
                    Exit Sub
                End If
            End If
            Dim DrCr As String
            ' Only chkCreditor decides: neither box checked gives "Dr", and both checked gives
            ' "Cr".
            If chkCreditor.Checked = True Then DrCr = "Cr" Else DrCr = "Dr"
            If txtLedger.Text = "" Then
                MsgBox("You Must Enter Ledger Name", MsgBoxStyle.Information)
                Exit Sub
            ElseIf txtAliasName.Text = "" Then
                MsgBox("You Must Enter Alias Name", MsgBoxStyle.Information)
                Exit Sub
            End If
            ' Fetched in both modes, but only the INSERT and LMRowsAdd use it; in edit mode it is
            ' replaced by RefId further down.
            Dim ID As Integer = obj.GetMaxID("LedgerId", "tblLedger")

            Dim Qry As String
            If EditMode = True Then
                ' Val turns non-numeric balance text into 0 and "12abc" into 12. If the typed
                ' group matches no list item, SelectedItem is Nothing and reading .Value throws,
                ' which the Catch shows as a message.
                Qry = "UPDATE [tblLedger] SET [LedgerName] ='" & SqlText(txtLedger.Text) & "',[AliasName] ='" & SqlText(txtAliasName.Text) &
                    "',[AccountGroup] ='" & SqlText(cboAccountGroup.Text) & "',[Type] ='" & DrCr & "',[OpBalance] =" & Val(txtOpBalance.Text) & ",[AccountGroupID] =" & DirectCast(cboAccountGroup.SelectedItem, ValueDescriptionPair).Value & " WHERE [LedgerId]=" & RefId

                LMRowsUpdate(RefId, txtLedger.Text, txtAliasName.Text, DirectCast(cboAccountGroup.SelectedItem, ValueDescriptionPair).Value, cboAccountGroup.Text)
            Else
                ' Columns the form has no field for get fixed values: zero credit limit and days,
                ' empty contact fields, area and price list '<NONE>', country India, state from
                ' GCompanyState, and Active 'True'.
                Qry = "INSERT INTO [tblLedger]  ([LedgerId],[LedgerName],[AliasName],[AccountGroupID],[AccountGroup],[Type],[OpBalance],[CreditLimit],[CreditDays]," & _
                    "[Address],[PhoneNo],[MobileNo],[EmailId],[TRN],[AreaID],[Area],[Description],[Country],[State],[PriceListID],[PriceList],[Active]) " & _
                    "VALUES (" & ID & ",'" & SqlText(txtLedger.Text) & "','" & SqlText(txtAliasName.Text) & "'," & DirectCast(cboAccountGroup.SelectedItem, ValueDescriptionPair).Value & ",'" & SqlText(cboAccountGroup.Text) & "','" & DrCr & "'," & _
                            Val(txtOpBalance.Text) & ",0,0,'','','','','',1,'<NONE>','','India','" & GCompanyState & "',0,'<NONE>','True')"
                LMRowsAdd(ID, txtLedger.Text, txtAliasName.Text, DirectCast(cboAccountGroup.SelectedItem, ValueDescriptionPair).Value, cboAccountGroup.Text)
            End If
            ' Res is used below as a condition, so any nonzero result counts as success.
            Dim Res As Integer = obj.ExecuteQuery(Qry)

            If EditMode Then
                ' Old postings are deleted even when the new balance is 0, which clears them. ID
                ' then takes RefId so VoucherInsert links the new rows to the edited ledger.
                Qry = "DELETE FROM [tblAccounts] WHERE [TrType]='OpeningBalance' AND [VchId]=" & RefId
                obj.ExecuteQuery(Qry)
                ID = RefId
            End If

            ' Only positive balances are posted; zero or a negative value such as -500 writes no
            ' account rows.
            If Val(txtOpBalance.Text) > 0 Then If Res Then VoucherInsert(ID)

            If Res Then
                If EditMode Then
                    Me.Close()
                End If
                NewEntry()
            End If
        Catch ex As Exception
            MsgBox(ex.Message)
        End Try
    End Sub
    Private Sub btnClose_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnClose.Click
        Close()
    End Sub
    ''' <summary>
    ''' Resets to new-ledger defaults: balance "0.00", creditor checked, focus on the name; the
    ''' account group keeps its value.
    ''' </summary>
    Public Sub NewEntry()
        txtLedger.Text = ""
        txtAliasName.Text = ""
        txtOpBalance.Text = "0.00"
        chkCreditor.Checked = True
        chkDebitor.Checked = False
        txtLedger.Focus()
    End Sub
    Private Sub SF_KeyDown(ByVal sender As Object, ByVal e As KeyEventArgs) Handles _
        txtLedger.KeyDown, txtAliasName.KeyDown, txtOpBalance.KeyDown, chkCreditor.KeyDown, chkDebitor.KeyDown, chkDebitor.KeyDown

        SetFocus(e)
    End Sub
    Private Sub txtAliasName_GotFocus(sender As System.Object, e As System.EventArgs) Handles txtAliasName.GotFocus
        ' When the field gains focus while empty, it is filled with the ledger name.
        If txtAliasName.Text = "" Then txtAliasName.Text = txtLedger.Text
    End Sub
    Private Sub frmLedger_Resize(sender As System.Object, e As System.EventArgs) Handles MyBase.Resize
        ' Centres the form on frmMain with fixed offsets; e.g. main width 1000 and form width 400
        ' give Left = 500 - 200 - 7 = 293.
        Me.Left = (frmMain.Size.Width / 2) - (Me.Size.Width / 2) - 7
        Me.Top = (frmMain.Size.Height / 2) - (Me.Size.Height / 2) - 60
    End Sub
    Private Sub cboAccountGroup_KeyDown(sender As Object, e As System.Windows.Forms.KeyEventArgs) Handles cboAccountGroup.KeyDown
        ' F3 opens frmAccountGroup as a modal dialog, and the key is still passed to SetFocus
        ' afterward.
        If e.KeyCode = Keys.F3 Then
            frmAccountGroup.LoadWindow(False, 0, True)
            frmAccountGroup.ShowDialog()
        End If
        SetFocus(e)
    End Sub

    ''' <summary>
    ''' Must run before the form loads, since Load reads both values; RefId defaults to 0 for new
    ''' entries.
    ''' </summary>
    Public Sub LoadWindow(ByVal _EditMode As Boolean, Optional ByVal _RefId As Integer = 0)
        EditMode = _EditMode
        RefId = _RefId
    End Sub
    ''' <summary>
    ''' Both rows carry TrType 'OpeningBalance' and VchId equal to the ledger ID, which is what
    ''' btnSave's DELETE matches on.
    ''' </summary>
    Public Function VoucherInsert(ByVal ID As Integer) As Boolean
        Dim ParticularsD As String = "Opening Balance"
        Dim ParticularsC As String = "To " & txtLedger.Text
        Dim AmountD As String = "[AmountD]"
        Dim AmountC As String = "[AmountC]"
        Dim DrLID As Integer = obj.GetID("SELECT [LedgerID] FROM [tblLedger] WHERE [LedgerName]='OPENING BALANCE'")
        Dim CrLID As Integer = ID

        ' For creditors row one fills AmountD and row two fills AmountC; for debitors the names
        ' swap, so a Dr balance of 500 lands in AmountC first, then AmountD.
        If chkCreditor.Checked = True Then
        Else
            AmountD = "[AmountC]"
            AmountC = "[AmountD]"
        End If

        Dim ID1 As Integer = obj.GetMaxID("[AccountID]", "[tblAccounts]")

        ' Row one has the 'OPENING BALANCE' ledger as DrLID, this ledger as CrLID, and particulars
        ' "To" plus the ledger name.
        Dim Qry As String = "INSERT INTO [tblAccounts] ([AccountID],[VchNo],[TrType],[TrDate],[DrLID],[DrCr],[CrLID],[Particulars],[Particulars1]," & AmountD & ",[VchId],[Set]) VALUES(" &
                        ID1 & ",'','OpeningBalance','" & FyStartDate.Date & "'," & DrLID & ",'Dr'," & CrLID & ",'" & SqlText(ParticularsC) & "','" & SqlText(txtLedger.Text) & "'," &
                        Val(txtOpBalance.Text) & "," & ID & ",0)"
        Dim Res1 As Boolean
        ' Res1 becomes True if either insert's ExecuteQuery returns 0; btnSave ignores the
        ' returned value.
        If obj.ExecuteQuery(Qry) = 0 Then Res1 = True

        ' Fetched again after the first insert so the second row gets its own AccountID.
        ID1 = obj.GetMaxID("[AccountID]", "[tblAccounts]")

        Qry = "INSERT INTO [tblAccounts] ([AccountID],[VchNo],[TrType],[TrDate],[DrLID],[DrCr],[CrLID],[Particulars],[Particulars1]," & AmountC & ",[VchId],[Set]) VALUES(" &
            ID1 & ",'','OpeningBalance','" & FyStartDate.Date & "'," & CrLID & ",'Cr'," & DrLID & ",'" & ParticularsD & "','" & SqlText(txtLedger.Text) & "'," & Val(txtOpBalance.Text) & "," & ID & ",0)"
        If obj.ExecuteQuery(Qry) = 0 Then Res1 = True

        Return Res1
    End Function
End Class
