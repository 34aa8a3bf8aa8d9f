' Adds and edits customer or supplier ledger rows in tblLedger, together with the opening-balance
' entries they create in tblAccounts. The caller sets the mode through LoadWindow before the form
' is shown. The Load handler reads that state to build the lists and labels and, when editing,
' fills the fields from the stored row. The save handler validates the input, adds an unknown area
' to tblArea, and then either inserts or updates the ledger. It then rebuilds the opening-balance
' vouchers through VoucherInsert. If tp is set, the saved code goes back into the caller's control
' Ctrl.
Option Explicit On

Public Class frmParty

#Region "Variable Declaration"

    ''' <summary>
    ''' Holds "Customer" for customers; any other value takes the supplier path. It also filters
    ''' txtName's ledger list by AccountGroup and is the key passed to CheckPermission.
    ''' </summary>
    Private Party As String
    Private EditMode As Boolean
    ''' <summary>
    ''' When True, a successful save writes the result into Ctrl and closes the form.
    ''' </summary>
    Private tp As Boolean
    ''' <summary>
    ''' Every query and statement in this form runs through this single connection object.
    ''' </summary>
    Private obj As New clsdbConnect("")
    ''' <summary>
    ''' The LedgerID being edited; it is only meaningful when EditMode is True.
    ''' </summary>
    Private RefId As Integer
    Private Ctrl As Control

#End Region
#Region "Form KeyDown Event"

    Private Sub frmParty_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles Me.KeyDown
        ' F2 runs the same path as the Save button, including permission checks and validation.
        If e.KeyCode = Keys.F2 Then
            btnSave_Click(sender, e)
        End If
        If e.KeyCode = Keys.Escape Then
            Me.Close()
        End If
    End Sub

#End Region
#Region "Form Load"

    ''' <summary>
    ''' Depends on LoadWindow having been called first, because Party, EditMode and RefId are read
    ''' here.
    ''' </summary>
    Private Sub frmParty_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Try
            FillItemData(txtName, "SELECT [LedgerName] FROM [tblLedger] WHERE [AccountGroup]='" & Party & "'", True)
            FillItemData(cboArea, "SELECT [AreaID],[Area] FROM [tblArea]", True)
            If GPriceList Then
                FillItemData(cboPriceList, "SELECT [PriceListID],[PriceList] FROM [tblPriceList] WHERE [Active]='True'", True)
            End If
            ' The "<NONE>" entry is always inserted at index 0, even when price lists are off, so
            ' the save can test for it by text.
            cboPriceList.Items.Insert(0, "<NONE>")
            cboPriceList.SelectedIndex = 0
            cboPriceList.Enabled = GPriceList
            If Party = "Customer" Then
                FillItemData(cboAccountGroup, "SELECT [AccountGroupID],[AccountGroup] FROM [tblAccountGroup] WHERE [AccountGroup]='CUSTOMER'", True)
                rdoDr.Checked = True
                Me.Text = "Customer"
                lblDescription.Text = "Cust. Code :"
                lblPartyName.Text = "Cust. Name :"
            Else
                FillItemData(cboAccountGroup, "SELECT [AccountGroupID],[AccountGroup] FROM [tblAccountGroup] WHERE [AccountGroup]='SUPPLIER'", True)
                rdoCr.Checked = True
                Me.Text = "Supplier"
                lblDescription.Text = "Supp. Code :"
                lblPartyName.Text = "Supp. Name :"
                ' Suppliers never get a price list, whatever GPriceList says.
                cboPriceList.Enabled = False
            End If
            ' Assumes cboCountry already has items from the designer; an empty list would throw
            ' and the Catch would show the message.
            cboCountry.SelectedIndex = 0
            ' Resets the fields before the edit load, so a missing row leaves the defaults
            ' showing.
            Call NewEntry()
            If EditMode Then
                Dim Qry As String
                Dim ds As DataSet
                ' LedgerID identifies one ledger, so the loop normally runs once.
                Qry = "SELECT [LedgerName],[AliasName],[Type],[OpBalance],[Address],[Country],[State],[PhoneNo],[MobileNo],[EmailId],[CreditLimit],[CreditDays],[DiscountPer],[TRN],[Area],[PriceList] FROM [tblLedger] WHERE [LedgerID]=" & RefId
                ds = obj.ExcuteSelectQuery(Qry)
                For Each row As DataRow In ds.Tables(0).Rows
                    ' AliasName goes to the name box and LedgerName to the code box, the same
                    ' mapping the save uses.
                    txtName.Text = row.Item("AliasName").ToString
                    txtCode.Text = row.Item("LedgerName").ToString
                    txtOpBalance.Text = row.Item("OpBalance").ToString
                    txtAddress.Text = row.Item("Address").ToString
                    cboCountry.Text = row.Item("Country").ToString
                    txtState.Text = row.Item("State").ToString
                    txtPhoneNo.Text = row.Item("PhoneNo").ToString
                    txtMobileNo.Text = row.Item("MobileNo").ToString
                    txtEmailId.Text = row.Item("EmailId").ToString
                    txtCreditDays.Text = row.Item("CreditDays").ToString
                    txtCreditLimit.Text = row.Item("CreditLimit").ToString
                    txtDisPer.Text = row.Item("DiscountPer").ToString
                    txtOpBalance.Text = row.Item("OpBalance").ToString
                    txtTRN.Text = row.Item("TRN").ToString
                    cboArea.Text = row.Item("Area").ToString
                    cboPriceList.Text = row.Item("PriceList").ToString
                    ' Any stored Type other than exactly "Dr" is shown as credit.
                    If row.Item("Type").ToString = "Dr" Then
                        rdoDr.Checked = True
                        rdoCr.Checked = False
                    Else
                        rdoDr.Checked = False
                        rdoCr.Checked = True
                    End If
                Next
            End If
        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.Information)
        End Try
    End Sub
#End Region
#Region "Load Window "

    ''' <summary>
    ''' Only stores state. It must run before Show, because the Load handler uses these values. Ctrl
    ''' receives the saved code when _tp is True.
    ''' </summary>
    Public Sub LoadWindow(ByVal _Party As String, ByVal _EditMode As Boolean, Optional ByVal _RefId As Integer = 0, Optional ByVal _tp As Boolean = False, Optional ByRef _Ctrl As Control = Nothing)
        Party = _Party
        EditMode = _EditMode
        tp = _tp
        RefId = _RefId
        Ctrl = _Ctrl
    End Sub
#End Region
#Region "Form  Resize"

    Private Sub frmParty_Resize(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Resize
        ' Centres the form on frmMain with fixed offsets. For example, a main width of 1000 and a
        ' form width of 400 give Left = 500 - 200 - 7 = 293.
        Me.Left = CInt(frmMain.Size.Width / 2 - Me.Size.Width / 2 - 7)
        Me.Top = CInt(frmMain.Size.Height / 2 - Me.Size.Height / 2 - 42)
    End Sub
#End Region
#Region "Save Button Click"

    Private Function SqlText(ByVal Value As String) As String
        ' Doubles single quotes so text fits inside a quoted SQL literal; for example, Joe's Store
        ' becomes Joe''s Store.
        Return Replace(Value, "'", "''")
    End Function

    Private Sub btnSave_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnSave.Click
        If EditMode Then
            ' Uses permission code 2 when editing and 1 when adding; a False result ends the save
            ' with no changes.
            If CheckPermission(Party, 2, True) = False Then Exit Sub
        Else
            If CheckPermission(Party, 1, True) = False Then Exit Sub
        End If
        Dim _type As String
        If rdoCr.Checked Then
            _type = "Cr"
        Else
            _type = "Dr"
        End If
        If txtName.Text = "" Then
            MsgBox("You Must Enter Name", MsgBoxStyle.Information)
            Exit Sub
        End If
        If txtCode.Text = "" Then
            MsgBox("You Must Enter Code", MsgBoxStyle.Information)
            Exit Sub
        End If
        Try
            If EditMode = False Then
                ' The duplicate check covers new entries and edits. Later lookups find the ledger by
                ' its code, so each code should match one row.
                If obj.isExist("SELECT [LedgerName] FROM [tblLedger] WHERE [LedgerName] ='" & SqlText(txtCode.Text) & "'") = True Then
                    MsgBox("Party already Exist")
                    Exit Sub
                End If
            Else
                ' When editing, the row's own LedgerID is excluded, so keeping the same code is
                ' not a duplicate.
                If obj.isExist("SELECT [LedgerName] FROM [tblLedger] WHERE [LedgerName] ='" & SqlText(txtCode.Text) & "' AND [LedgerID]<>" & RefId) = True Then
                    MsgBox("Party already Exist")
                    Exit Sub
                End If
            End If
            ' A typed area that is not in tblArea is inserted first. The combo is then refilled
            ' and its text restored, so SelectedItem resolves to a ValueDescriptionPair for the
            ' AreaID cast below.
            If obj.isExist("SELECT [Area] FROM [tblArea] WHERE [Area] ='" & SqlText(cboArea.Text) & "'") = False Then
                Dim Qry As String
                Dim _AreaID As Integer = obj.GetMaxID("[AreaID]", "[tblArea]")
                Qry = "INSERT INTO [tblArea] ([AreaID],[Area],[Description],[Active]) VALUES(" & _AreaID & ",'" & SqlText(cboArea.Text) & "','','True')"
                Dim Msg As String = cboArea.Text
                If obj.ExecuteQuery(Qry) Then
                    FillItemData(cboArea, "SELECT [AreaID],[Area] FROM [tblArea]", True)
                    cboArea.Text = Msg
                End If
            End If
            Dim _PriceListID As Integer = 0
            Dim _PriceList As String = "<NONE>"
            ' "<NONE>" is a plain string, not a ValueDescriptionPair, so it is handled by text
            ' before any cast is attempted. It saves ID 0.
            If cboPriceList.Text = "<NONE>" Then
            Else
                _PriceListID = CInt(DirectCast(cboPriceList.SelectedItem, ValueDescriptionPair).Value)
                _PriceList = cboPriceList.Text
            End If
            ' For a new ledger this is the new LedgerID, and the opening-balance voucher links to
            ' it.
            Dim _Id As Integer = obj.GetMaxID("LedgerID", "tblLedger")
            ' Val reads leading digits and returns 0 for empty text, so "12abc" saves as 12 and ""
            ' as 0.
            Dim Qry1 As String = "INSERT INTO [tblLedger] ([LedgerID],[LedgerName],[AliasName],[AccountGroup],[Type],[OpBalance],[Address],[Country],[State],[PhoneNo],[CreditLimit],[CreditDays],[DiscountPer],[TRN],[AccountGroupID],[AreaID],[Area],[MobileNo],[EmailId],[PriceListID],[PriceList],[Active])" & _
                                 " VALUES(" & _Id & ",'" & SqlText(txtCode.Text) & "','" & SqlText(txtName.Text) & "','" & cboAccountGroup.Text & "','" & _type & "'," & Val(txtOpBalance.Text) & ",'" & SqlText(txtAddress.Text) & "','" & cboCountry.Text & "','" & SqlText(txtState.Text) & "','" & SqlText(txtPhoneNo.Text) & "'," & _
                                  Val(txtCreditLimit.Text) & "," & Val(txtCreditDays.Text) & "," & Val(txtDisPer.Text) & ",'" & SqlText(txtTRN.Text) & "'," & DirectCast(cboAccountGroup.SelectedItem, ValueDescriptionPair).Value & "," & DirectCast(cboArea.SelectedItem, ValueDescriptionPair).Value & ",'" & SqlText(cboArea.Text) & "','" & SqlText(txtMobileNo.Text) & "','" & SqlText(txtEmailId.Text) & "'," & _PriceListID & ",'" & SqlText(_PriceList) & "','True')"
            ' The INSERT built above is replaced by an UPDATE of the row RefId when editing.
            If EditMode Then
                Qry1 = "UPDATE [tblLedger] SET [LedgerName] = '" & SqlText(txtCode.Text) & _
                        "',[AliasName] ='" & SqlText(txtName.Text) & _
                        "',[AccountGroup] ='" & cboAccountGroup.Text & _
                        "',[Type] ='" & _type & _
                        "',[OpBalance] = " & Val(txtOpBalance.Text) & _
                        ",[Address] = '" & SqlText(txtAddress.Text) & _
                        "',[Country]='" & cboCountry.Text & _
                        "',[State]='" & SqlText(txtState.Text) & _
                        "',[PhoneNo] = '" & SqlText(txtPhoneNo.Text) & _
                        "',[CreditLimit] = " & Val(txtCreditLimit.Text) & _
                        ",[CreditDays]=" & Val(txtCreditDays.Text) & _
                        ",[DiscountPer] =" & Val(txtDisPer.Text) & _
                        ",[MobileNo]='" & SqlText(txtMobileNo.Text) & "',[EmailId]='" & SqlText(txtEmailId.Text) & _
                        "',[AccountGroupID] = " & DirectCast(cboAccountGroup.SelectedItem, ValueDescriptionPair).Value & _
                        ",[TRN] ='" & SqlText(txtTRN.Text) & "'" & _
                        ",[AreaID]=" & DirectCast(cboArea.SelectedItem, ValueDescriptionPair).Value & _
                        ",[Area]='" & SqlText(cboArea.Text) & _
                        "',[PriceListID]=" & _PriceListID & _
                        ",[PriceList]='" & SqlText(_PriceList) & _
                        "' WHERE [LedgerID]=" & RefId
            End If
            Dim ctr As Integer = obj.ExecuteQuery(Qry1)
            ' Editing always clears the old opening-balance entries, so a balance changed to 0
            ' leaves none.
            If EditMode = True Then obj.ExecuteQuery("DELETE FROM [tblAccounts] WHERE [TrType]='OpeningBalance' AND [VchId]=" & RefId)
            ' CDbl throws on non-numeric text. The Catch then shows the message, but the ledger
            ' row has already been written.
            If CDbl(txtOpBalance.Text) > 0 Then
                If EditMode = True Then
                    Qry1 = "DELETE FROM [tblAccounts] WHERE [TrType]='OpeningBalance' AND [VchId]=" & RefId
                    obj.ExecuteQuery(Qry1)
                    ' When editing, the vouchers link to the existing LedgerID rather than the
                    ' unused new ID from GetMaxID.
                    _Id = RefId
                End If
                VoucherInsert(_Id)
            End If
            ' A nonzero result from ExecuteQuery counts as success.
            If ctr Then
                If tp Then
                    If EditMode Then
                        ' When editing, only the caller's text is updated, since its list item
                        ' already exists.
                        Ctrl.Text = txtCode.Text
                    Else
                        ' The new LedgerID is read back by code. The duplicate check above is what
                        ' makes the code identify a single row.
                        Dim _PtyId As Integer = obj.GetID("SELECT [LedgerID] FROM [tblLedger] WHERE [LedgerName]='" & SqlText(txtCode.Text) & "'")
                        AddItemData(Ctrl, _PtyId, txtCode.Text)
                    End If
                    Me.Close()
                End If
                If EditMode = True Then
                    Me.Close()
                End If
                ' The form is cleared for the next entry when it stays open.
                NewEntry()
            End If

        Catch ex As Exception
            MsgBox(ex.Message)
        End Try
    End Sub
#End Region
#Region "Control KeyDown Evwent"

    Private Sub SF_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles txtName.KeyDown, txtCreditLimit.KeyDown, txtEmailId.KeyDown, txtMobileNo.KeyDown
        SetFocus(e)
    End Sub

    ''' <summary>
    ''' Copies the name into the code each time the name box loses focus, so the code defaults to
    ''' the name. In edit mode this replaces a loaded code that differed from it.
    ''' </summary>
    Private Sub txtName_LostFocus(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtName.LostFocus
        txtCode.Text = txtName.Text
    End Sub

    Private Sub txtCode_KeyDown(ByVal sender As System.Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles txtCode.KeyDown
        SetFocus(e)
    End Sub

    Private Sub cboAccountGroup_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles cboAccountGroup.KeyDown
        SetFocus(e)
    End Sub

    Private Sub rdoCr_KeyDown(ByVal sender As System.Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles rdoCr.KeyDown
        SetFocus(e)
    End Sub

    Private Sub rdoDr_KeyDown(ByVal sender As System.Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles rdoDr.KeyDown
        SetFocus(e)
    End Sub

    ''' <summary>
    ''' Makes no SetFocus call, so keys in the address box get no handling from this form.
    ''' </summary>
    Private Sub txtAddress_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles txtAddress.KeyDown
    End Sub

    Private Sub txtCreditDays_KeyDown(ByVal sender As System.Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles txtCreditDays.KeyDown
        SetFocus(e)
    End Sub

    Private Sub txtOpBalance_KeyDown(ByVal sender As System.Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles txtOpBalance.KeyDown
        SetFocus(e)
    End Sub

    Private Sub txtPhoneNo_KeyDown(ByVal sender As System.Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles txtPhoneNo.KeyDown
        SetFocus(e)
    End Sub

    Private Sub txtTaxRegNo_KeyDown(ByVal sender As System.Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles txtTRN.KeyDown
        SetFocus(e)
    End Sub
#End Region
#Region "NewEntry "

    ''' <summary>
    ''' Resets only the text boxes. The combos, the price list and the Dr/Cr choice keep their
    ''' current values.
    ''' </summary>
    Public Sub NewEntry()
        txtAddress.Text = ""
        txtCode.Text = ""
        txtCreditDays.Text = "0"
        txtCreditLimit.Text = "0.00"
        txtMobileNo.Text = ""
        txtEmailId.Text = ""
        txtName.Text = ""
        txtOpBalance.Text = "0.00"
        txtPhoneNo.Text = ""
        txtTRN.Text = ""
        txtDisPer.Text = "0"
        txtName.Focus()
    End Sub
#End Region
#Region "Close button Click"

    Private Sub btnClose_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnClose.Click
        Me.Close()
    End Sub
#End Region
#Region "VocherInsert "

    ''' <summary>
    ''' Writes two mirrored rows for the opening balance, linking the party and the ledger named
    ''' OPENING BALANCE. The amount column is chosen by the Dr/Cr buttons. For example, a debit
    ''' party with 500 gets row one (DrLID = opening ledger, CrLID = party) with 500 in AmountC. Row
    ''' two (DrLID = party, CrLID = opening ledger) gets 500 in AmountD.
    ''' </summary>
    Public Function VoucherInsert(ByVal ID As Integer) As Boolean
        ' This text goes into the second row's Particulars; both rows save an empty VchNo.
        Dim VchNo As String = "Opening Balance"
        Dim Particulars As String = "To " & txtCode.Text
        Dim DR As String = "[AmountD]"
        Dim CR As String = "[AmountC]"
        Dim ACID, PTYID As Integer
        Dim Qry As String
        Dim Ok As Boolean
        ACID = obj.GetID("SELECT [LedgerID] FROM [tblLedger] WHERE [LedgerName]='OPENING BALANCE'")
        PTYID = ID
        ' For credit the column names stay as they are; for debit they are swapped.
        If rdoCr.Checked = True Then
        Else
            DR = "[AmountC]"
            CR = "[AmountD]"
        End If
        ' Both rows are inserted with this same AccountID.
        Dim _Id As Integer = obj.GetMaxID("[AccountID]", "[tblAccounts]")
        ' Both rows are dated at the financial-year start held in FyStartDate.
        Qry = "INSERT INTO [tblAccounts] ([AccountID],[VchNo],[TrType],[TrDate],[DrLID],[CrLID],[Particulars],[Particulars1]," & DR & ",[VchId],[Set])" & _
                                  " VALUES(" & _Id & ",'','OpeningBalance','" & FyStartDate.Date & "'," & ACID & "," & PTYID & ",'" & SqlText(Particulars) & "','" & SqlText(txtCode.Text) & "'," & Val(txtOpBalance.Text) & "," & ID & ",0)"
        If obj.ExecuteQuery(Qry) = 0 Then Ok = True
        'For Credite--------------------
        Qry = "INSERT INTO [tblAccounts] ([AccountID],[VchNo],[TrType],[TrDate],[DrLID],[CrLID],[Particulars],[Particulars1]," & CR & ",[VchId],[Set])" & _
                         " VALUES(" & _Id & ",'','OpeningBalance','" & FyStartDate.Date & "'," & PTYID & "," & ACID & ",'" & VchNo & "','" & SqlText(txtCode.Text) & "'," & Val(txtOpBalance.Text) & "," & ID & ",0)"
        If obj.ExecuteQuery(Qry) = 0 Then Ok = True
        Return Ok
    End Function
#End Region

    Private Sub cboArea_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles cboArea.KeyDown
        ' F3 opens frmArea as a child of frmMain and passes this form as its last argument.
        If e.KeyCode = Keys.F3 Then
            Dim frm As New frmArea
            frm.MdiParent = frmMain
            frm.LoadWindow(False, 0, True, Me)
            frm.Show()
            frm.Activate()
        End If
    End Sub
End Class
