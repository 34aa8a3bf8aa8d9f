''' <summary>
''' Adds or edits one row of tblTable: a table name, a customer ledger, an extra charge, a service
''' charge percentage and a floor. LoadWindow must run before the form loads, because Load reads
''' EditMode and RefId to decide whether to fill the fields from the stored row. Load fills the
''' autocomplete names and the ledger list, resets the fields through NewEntry, and in edit mode
''' then overwrites them with the saved values. Save checks permission, then rejects duplicate and
''' empty names, and builds either an UPDATE or an INSERT string that runs through the shared
''' connection object. After a successful add, the form stays open and is cleared for the next
''' entry.
''' </summary>
Public Class frmTable
    Dim obj As New clsdbConnect("")
    ''' <summary>
    ''' EditMode chooses between UPDATE and INSERT in btnSave_Click, and RefId is the row key; an
    ''' insert replaces RefId with the new id.
    ''' </summary>
    Dim EditMode As Boolean
    Dim tp As Boolean
    Dim RefId As Integer
    Dim objItem = Nothing
    Private Sub frmTable_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Try
            ' The floor combo is set to its first item even when it is hidden, so an insert still
            ' stores that floor's text.
            cboFloor.SelectedIndex = 0
            If GFloor = True Then
                cboFloor.Visible = GFloor
                ' The table box shrinks by the combo's width plus 2 pixels so that both controls
                ' fit in the same row.
                txtTable.Width = txtTable.Width - cboFloor.Width - 2
            End If

            Dim ds As DataSet
            Dim dr As DataRow

            'For TableName
            ds = obj.ExcuteSelectQuery("SELECT [Table] FROM [tblTable]")
            For Each dr In ds.Tables(0).Rows
                ' Existing table names become typing suggestions, which helps the user avoid the
                ' duplicate-name rejection on save.
                txtTable.AutoCompleteCustomSource.Add(dr!Table.ToString)
            Next

            ' Only ledgers in the CUSTOMER group are listed; NewEntry selects index 0, so an empty
            ' list raises an error that the Catch block shows.
            FillItemData(cboLedger, "SELECT [LedgerID],[LedgerName] FROM [tblLedger] WHERE [AccountGroup]='CUSTOMER' ORDER BY [LedgerID]", True)

            NewEntry()
            If EditMode = True Then
                ds = obj.ExcuteSelectQuery("SELECT [Table],[LedgerName],[DiscountPer],[ExtraCharge],[ServiceChargePer],[Floor] FROM [tblTable] WHERE [TableID]=" & RefId)
                For Each dr In ds.Tables(0).Rows
                    txtTable.Text = dr.Item("Table").ToString
                    ' The ledger is matched by its displayed text; save reads SelectedItem, so
                    ' this name must match a listed item.
                    cboLedger.Text = dr.Item("LedgerName").ToString
                    txtExtraCharge.Text = dr.Item("ExtraCharge").ToString
                    txtServiceChargePer.Text = dr.Item("ServiceChargePer").ToString
                    cboFloor.Text = dr.Item("Floor").ToString
                Next
            End If
        Catch ex As Exception
            MsgBox(ex.Message)
        End Try
    End Sub

    Private Sub btnSave_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnSave.Click
        Try
            If EditMode = True Then
                ' Level 2 is checked for edits and level 1 for adds; a False result ends the save
                ' without writing anything.
                If CheckPermission("Table", 2, True) = False Then
                    Exit Sub
                End If
            Else
                If CheckPermission("Table", 1, True) = False Then
                    Exit Sub
                End If
            End If

            ' Duplicate names are checked before the empty-name check; when editing, the table
            ' being edited is not counted.
            If obj.isExist("SELECT [Table] FROM [tblTable] WHERE [Table] ='" & txtTable.Text.Replace("'", "''") & "'" & If(EditMode, " AND [TableID]<>" & RefId, "")) = True Then
                MsgBox("Table already Exist")
                Exit Sub
            End If
            If txtTable.Text = "" Then
                MsgBox("You please enter Table", MsgBoxStyle.Information)
                txtTable.Focus()
                Exit Sub
            End If
            Dim SQL As String
            If EditMode = True Then
                SQL = "UPDATE [tblTable]  SET " &
                    "[Table] ='" & txtTable.Text.Replace("'", "''") & "'" &
                    ",[LedgerId]=" & CType(cboLedger.SelectedItem, ValueDescriptionPair).Value &
                    ",[LedgerName]='" & cboLedger.Text.Replace("'", "''") & "'" &
                    ",[DiscountPer]=0" &
                    ",[ExtraCharge]=" & Val(txtExtraCharge.Text) &
                    ",[Description] = ''" &
                    ",[ServiceChargePer]=" & Val(txtServiceChargePer.Text) &
                    ",[Floor]='" & cboFloor.Text & "'" &
                    " WHERE [TableID]=" & RefId
            Else
                ' The new id comes from GetMaxID and is kept in RefId, which becomes the inserted
                ' TableID.
                RefId = obj.GetMaxID("[TableID]", "[tblTable]")
                ' Quotes in text are doubled, so O'Neil is stored as O''Neil; DiscountPer is
                ' always written as 0, Description as empty, and Active as 'True'.
                SQL = "INSERT INTO [tblTable] ([TableID],[Table],[LedgerId],[LedgerName],[DiscountPer],[ExtraCharge],[Description],[ServiceChargePer],[Active],[Floor]) " &
                    " VALUES(" & RefId & ",'" & txtTable.Text.Replace("'", "''") & "'," & CType(cboLedger.SelectedItem, ValueDescriptionPair).Value & ",'" & cboLedger.Text.Replace("'", "''") & "',0," & Val(txtExtraCharge.Text) & ",''," & Val(txtServiceChargePer.Text) & ",'True','" & cboFloor.Text & "')"
            End If
            Dim b As Boolean = False
            ' The form closes or clears only when ExecuteQuery returns a value other than 0; a
            ' return of 0 leaves the form unchanged.
            If obj.ExecuteQuery(SQL) = 0 Then b = True
            If b = False Then
                If EditMode Then
                    Me.Close()
                Else
                    NewEntry()
                End If

            End If
        Catch ex As Exception
            MsgBox(ex.Message)
        End Try
    End Sub

    Sub NewEntry()
        txtTable.Text = ""
        ' The floor is not reset here, so the last chosen floor carries over to the next new
        ' entry.
        cboLedger.SelectedIndex = 0
        txtExtraCharge.Text = "0"
        txtServiceChargePer.Text = "0"
        txtTable.Focus()
    End Sub

    Private Sub btnClose_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnClose.Click
        Me.Close()
    End Sub

    Private Sub frmTable_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles Me.KeyDown
        If e.KeyCode = Keys.F2 Then
            ' F2 runs the same save path as the button, including the permission and name checks.
            btnSave_Click(sender, e)
        End If
        If e.KeyCode = Keys.Escape Then
            Me.Close()
        End If
    End Sub

    Private Sub frmTable_Resize(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Me.Resize
        ' The form is centred on frmMain's size and then nudged; for example, with a main width of
        ' 1000 and a form width of 400, Left = 500 - 200 - 7 = 293.
        Me.Left = ((frmMain.Size.Width / 2) - (Me.Size.Width / 2)) - 7
        Me.Top = ((frmMain.Size.Height / 2) - (Me.Size.Height / 2)) - 100
    End Sub

    Sub LoadWindow(ByVal _EditMode As Boolean, Optional ByVal _RefId As Integer = 0, Optional ByVal _tp As Boolean = False, Optional ByVal _objItem As Object = Nothing)
        ' Only stores the arguments; the caller sets them before the form is shown so that Load
        ' sees the right mode.
        EditMode = _EditMode
        tp = _tp
        RefId = _RefId
        objItem = _objItem
    End Sub

    Private Sub txtExtraCharge_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles txtExtraCharge.KeyDown
        SetFocus(e)
    End Sub

    ''' <summary>
    ''' One handler serves four controls, so all of them pass their key events to SetFocus in the
    ''' same way as txtExtraCharge.
    ''' </summary>
    Private Sub cboLedger_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles cboLedger.KeyDown, txtServiceChargePer.KeyDown, txtTable.KeyDown, cboFloor.KeyDown
        SetFocus(e)
    End Sub
End Class
