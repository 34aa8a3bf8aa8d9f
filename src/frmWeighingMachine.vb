Public Class frmWeighingMachine
    ''' <summary>
    ''' Column indexes into grd, used by every handler; row 0 of the grid holds headers and data
    ''' rows start at 1.
    ''' </summary>
    Public Const SNo As Integer = 0
    Public Const IId As Integer = 1
    Public Const ICo As Integer = 2
    Public Const INa As Integer = 3
    Public Const SRat As Integer = 4
    Public Const MRP As Integer = 5
    Public Const BId As Integer = 6
    Public Const BCo As Integer = 7
    Public Const PNo As Integer = 8
    ''' <summary>
    ''' Builds the grid header and then appends one row per batch record, so the grid is expected to
    ''' hold only its header row at this point. BatchId and ItemId stay hidden but are kept for the
    ''' save step. Only S.Rate and MRP stay unlocked for editing.
    ''' </summary>
    Private Sub frmWeighingMachine_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Me.Load
        With grd
            .Cell(0, SNo).Text = "SlNo"
            .Cell(0, BCo).Text = "BatchCode"
            .Cell(0, ICo).Text = "ItemCode"
            .Cell(0, INa).Text = "ItemName"
            .Cell(0, MRP).Text = "MRP"
            .Cell(0, SRat).Text = "S.Rate"
            .Cell(0, PNo).Text = "PLU No"
            .Column(ICo).Width = 200
            .Column(INa).Width = 150
            .Column(BCo).Width = 150
            .Column(BId).Visible = False
            .Column(IId).Visible = False
            .Column(ICo).Locked = True
            .Column(INa).Locked = True
            .Column(BCo).Locked = True
            .Column(PNo).Locked = True
        End With
        ' Setting SelectedIndex to 0 raises an exception if the combo box has no items.
        cboMachineName.SelectedIndex = 0
        ' Joins items to their batches and keeps only batches whose BatchType is 'WS'.
        Dim sSql As String = "SELECT [tblItemMaster].[ItemCode],[tblItemMaster].[ItemName],[tblBatch].[BatchId],[tblBatch].[BatchCode]," & _
                                        "[tblBatch].[ItemID],[tblBatch].[PRate],[tblBatch].[SRate],[tblBatch].[MRP],[tblBatch].[PLUNo]," & _
                                        "[tblBatch].[Active]  FROM [tblItemMaster],[tblBatch] WHERE [tblItemMaster].[ItemID]=[tblBatch].[ItemID]" & _
                                        " AND [tblBatch].[BatchType]='WS'"
        Dim db As New clsdbConnect("")
        Dim DS As DataSet = db.ExcuteSelectQuery(sSql)
        Dim iRow As Integer = 1
        ' Each record grows the grid by one row first, so row iRow exists before its cells are
        ' written.
        For Each dr As DataRow In DS.Tables(0).Rows
            With grd
                .Rows += 1
                .Cell(iRow, BId).Text = dr("BatchId").ToString
                .Cell(iRow, BCo).Text = dr("BatchCode").ToString
                .Cell(iRow, IId).Text = dr("ItemId").ToString
                .Cell(iRow, ICo).Text = dr("ItemCode").ToString
                .Cell(iRow, INa).Text = dr("ItemName").ToString
                .Cell(iRow, SRat).Text = dr("SRate").ToString
                .Cell(iRow, MRP).Text = dr("MRP").ToString
                .Cell(iRow, PNo).Text = dr("PLUNo").ToString
                iRow += 1
            End With
        Next
    End Sub

    ''' <summary>
    ''' Only stores the chosen path. The export step picks its format from that path's extension,
    ''' not from the dialog filter index.
    ''' </summary>
    Private Sub btnBrowse_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnBrowse.Click
        Dim sf As New SaveFileDialog
        sf.Filter = "TXT Files (*.txt*)|*.txt|CSV files (*.csv)|*.csv"
        If sf.ShowDialog = Windows.Forms.DialogResult.OK Then
            txtPath.Text = sf.FileName
        End If
    End Sub

    ''' <summary>
    ''' Writes the edited S.Rate and MRP of every grid row back to tblBatch, matched by the hidden
    ''' BatchId. Val reads the leading number and gives 0 for text that is blank or not numeric, so
    ''' an empty cell saves 0. If an update fails, the loop stops, but rows already updated stay
    ''' changed.
    ''' </summary>
    Private Sub btnSave_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnSave.Click
        Try
            If grd.Rows > 1 Then
                Dim db As New clsdbConnect("")
                For iRow As Integer = 1 To grd.Rows - 1
                    ' InvariantCulture keeps a decimal point in the SQL text, so 12.5 is written
                    ' as 12.5 rather than 12,5 under a comma-decimal culture.
                    Dim sSql As String = "UPDATE " & _
                                         "[tblBatch] SET [SRate]=" & Val(grd.Cell(iRow, SRat).Text).ToString(System.Globalization.CultureInfo.InvariantCulture) & _
                                         ",[MRP]=" & Val(grd.Cell(iRow, MRP).Text).ToString(System.Globalization.CultureInfo.InvariantCulture) & _
                                         " WHERE [BatchId]=" & Val(grd.Cell(iRow, BId).Text)
                    db.ExecuteQuery(sSql)
                Next

                MsgBox("Saved")
            Else
                MsgBox("No Item found")
            End If
        Catch ex As Exception
            MsgBox(ex.Message)
        End Try
    End Sub

    Private Sub btnExport_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnExport.Click
        If txtPath.Text = "" Then
            MsgBox("Choose Path")
            Exit Sub
        End If
        Try
            ' A path without an extension falls back to the space-separated text format.
            Dim sExtension As String = "txt"
            If System.IO.Path.HasExtension(txtPath.Text) Then
                ' GetExtension returns ".csv", which is trimmed to "csv". ToUpper below makes the
                ' test case-insensitive, so "prices.CSV" also gives comma output.
                sExtension = System.IO.Path.GetExtension(txtPath.Text).TrimStart("."c)
            End If
            If grd.Rows > 1 Then
                ' StreamWriter overwrites an existing file at this path.
                Dim sw As New System.IO.StreamWriter(txtPath.Text)
                For iRow As Integer = 1 To grd.Rows - 1
                    Dim sString As String = ""
                    If sExtension.ToUpper = "CSV" Then
                        ' Field order is ItemCode, ItemName, S.Rate, MRP, BatchCode, PLU No. The
                        ' text output below uses the same order with spaces between fields.
                        sString = grd.Cell(iRow, ICo).Text & "," & grd.Cell(iRow, INa).Text & "," & grd.Cell(iRow, SRat).Text & "," & grd.Cell(iRow, MRP).Text & "," & grd.Cell(iRow, BCo).Text & "," & grd.Cell(iRow, PNo).Text
                    Else
                        sString = grd.Cell(iRow, ICo).Text & " " & grd.Cell(iRow, INa).Text & " " & grd.Cell(iRow, SRat).Text & " " & grd.Cell(iRow, MRP).Text & " " & grd.Cell(iRow, BCo).Text & " " & grd.Cell(iRow, PNo).Text
                    End If
                    sw.WriteLine(sString)
                Next
                sw.Close()
                MsgBox("Exported")
            Else
                MsgBox("No Item found")
            End If
        Catch ex As Exception
            MsgBox(ex.Message)
        End Try
    End Sub

    ''' <summary>
    ''' F2 runs the same save as the Save button, and Escape closes the form.
    ''' </summary>
    Private Sub frmWeighingMachine_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles Me.KeyDown
        If e.KeyCode = Keys.F2 Then
            btnSave_Click(sender, e)
        End If
        If e.KeyCode = Keys.Escape Then
            Me.Close()
        End If
    End Sub

    Private Sub frmWeighingMachine_Resize(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Resize
        ' Centres the form on frmMain's size, minus fixed offsets, again on each resize. For
        ' example, if frmMain is 1000 wide and this form is 400 wide, Left = 500 - 200 - 7 = 293.
        Me.Left = frmMain.Size.Width / 2 - Me.Size.Width / 2 - 7
        Me.Top = frmMain.Size.Height / 2 - Me.Size.Height / 2 - 42
    End Sub
End Class
