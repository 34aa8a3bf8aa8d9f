' Cancels the invoice or KOT in the grid's active row, picking the tables and voucher type from
' the name of the tree node selected in trvMain. Each voucher branch follows the same order:
' permission check, voucher number read, Yes/No confirmation, then the database change, a log
' entry and a success message. Sales, PettySales, POS and PettyPOS flag the tblSales row as
' cancelled and remove its stock-history and account rows for that voucher type, while KOT only
' flags the tblOrder row.
Imports System.Windows.Forms
Imports System.Data.SqlClient
Imports FlexCell
Partial Public Class frmEditWindow
    Inherits System.Windows.Forms.Form
    Private Sub CancelToolStripButton_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles CancelToolStripButton.Click
        Try
            ' Val reads the leading number of column 1, so "12" gives 12, while an empty or
            ' non-numeric cell gives 0 and stops at the prompt below.
            Dim InvId As Integer = Val(grd.Cell(grd.ActiveCell.Row, 1).Text)

            If InvId = 0 Then
                MsgBox("Please select a Sales Invoice", MsgBoxStyle.Information)
                Exit Sub
            End If
            ' chk starts False and is set only when the database call reports failure, which
            ' decides whether the success message appears.
            Dim chk As Boolean
            ' The id check runs before the node check, so a non-zero id under any other node
            ' reaches Case Else; a missing selected node or active cell throws and lands in the
            ' Catch.
            Select Case trvMain.SelectedNode.Name
                Case "Sales"
                    If Not CheckPermission("Sales", Permission.Cancel, True) Then Exit Sub
                    Dim VchNo As String = grd.Cell(grd.ActiveCell.Row, 2).Text
                    If MsgBox("Are you sure want to Cancel the Invoice", MsgBoxStyle.Question + MsgBoxStyle.YesNo) = MsgBoxResult.No Then Exit Sub
                    ' The flag and the deletes run in one transaction, so a failure in any of them
                    ' leaves the invoice as it was; chk then hides the success message.
                    If Not obj.SQLBulkQuery("UPDATE [tblSales] SET [Cancelled] = 'True' WHERE [InvId] = " & InvId & vbCrLf & _
                                            "DELETE FROM [tblStockHistory] WHERE [VchType]='Sales' AND [RefId]=" & InvId & vbCrLf & _
                                            "DELETE FROM [tblAccounts] WHERE [TrType]='Sales' AND [VchId]=" & InvId) Then chk = True
                    ' The log entry is written whether or not chk was set, and it records the
                    ' voucher number from column 2 rather than the id.
                    obj.Log("CANCEL", "Sales  VchNo: " & VchNo)
                    If Not chk Then MsgBox("Cancelled your sales Invoice")
                Case "PettySales"
                    If Not CheckPermission("PettySales", Permission.Cancel, True) Then Exit Sub
                    Dim VchNo As String = grd.Cell(grd.ActiveCell.Row, 2).Text
                    If MsgBox("Are you sure want to Cancel the Invoice", MsgBoxStyle.Question + MsgBoxStyle.YesNo) = MsgBoxResult.No Then Exit Sub

                    If Not obj.SQLBulkQuery("UPDATE [tblSales] SET [Cancelled] = 'True' WHERE [InvId] = " & InvId & vbCrLf & _
                                            "DELETE FROM [tblStockHistory] WHERE [VchType]='PettySales' AND [RefId]=" & InvId & vbCrLf & _
                                            "DELETE FROM [tblAccounts] WHERE [TrType]='PettySales' AND [VchId]=" & InvId) Then chk = True
                    obj.Log("CANCEL", "PettySales  VchNo: " & VchNo)
                    If Not chk Then MsgBox("Cancelled your sales Invoice")
                Case "KOT"
                    If Not CheckPermission("KOT", Permission.Cancel, True) Then Exit Sub
                    Dim VchNo As String = grd.Cell(grd.ActiveCell.Row, 2).Text
                    If MsgBox("Are you sure want to Cancel KOT", MsgBoxStyle.Question + MsgBoxStyle.YesNo) = MsgBoxResult.No Then Exit Sub

                    ' KOT touches only tblOrder keyed by OrderId and leaves stock history and
                    ' accounts as they are; a return of 0 from ExecuteQuery sets chk and skips the
                    ' message.
                    If obj.ExecuteQuery("UPDATE [tblOrder] SET [Cancelled] = 'True' WHERE [OrderId] = " & InvId) = 0 Then chk = True
                    obj.Log("CANCEL", "KOT  VchNo: " & VchNo)
                    If Not chk Then MsgBox("Cancelled your KOT")
                Case "POS"
                    If Not CheckPermission("POS", Permission.Cancel, True) Then Exit Sub
                    Dim VchNo As String = grd.Cell(grd.ActiveCell.Row, 2).Text
                    If MsgBox("Are you sure want to Cancel the Invoice", MsgBoxStyle.Question + MsgBoxStyle.YesNo) = MsgBoxResult.No Then Exit Sub
                    If Not obj.SQLBulkQuery("UPDATE [tblSales] SET [Cancelled] = 'True' WHERE [InvId] = " & InvId & vbCrLf & _
                                            "DELETE FROM [tblStockHistory] WHERE [VchType]='POS' AND [RefId]=" & InvId & vbCrLf & _
                                            "DELETE FROM [tblAccounts] WHERE [TrType]='POS' AND [VchId]=" & InvId) Then chk = True
                    obj.Log("CANCEL", "POS  VchNo: " & VchNo)
                    If Not chk Then MsgBox("Cancelled your sales Invoice")
                Case "PettyPOS"
                    If Not CheckPermission("PettyPOS", Permission.Cancel, True) Then Exit Sub
                    Dim VchNo As String = grd.Cell(grd.ActiveCell.Row, 2).Text
                    If MsgBox("Are you sure want to Cancel the Invoice", MsgBoxStyle.Question + MsgBoxStyle.YesNo) = MsgBoxResult.No Then Exit Sub
                    If Not obj.SQLBulkQuery("UPDATE [tblSales] SET [Cancelled] = 'True' WHERE [InvId] = " & InvId & vbCrLf & _
                                            "DELETE FROM [tblStockHistory] WHERE [VchType]='PettyPOS' AND [RefId]=" & InvId & vbCrLf & _
                                            "DELETE FROM [tblAccounts] WHERE [TrType]='PettyPOS' AND [VchId]=" & InvId) Then chk = True

                    obj.Log("CANCEL", "PettyPOS  VchNo: " & VchNo)
                    If Not chk Then MsgBox("Cancelled your sales Invoice")
                Case Else
                    MsgBox("Please Select a Sales Invoice")
                    Exit Sub
            End Select
        Catch ex As Exception
            ' Any exception, including one from the SQL calls, is shown as an information box and
            ' the cancel ends there.
            MsgBox(ex.Message, MsgBoxStyle.Information)
        End Try
    End Sub
    Private Sub trvMain_KeyDown(sender As Object, e As KeyEventArgs) Handles trvMain.KeyDown
        ' Right arrow in the tree moves focus to the grid, so the keyboard can go from choosing a
        ' voucher type to choosing a row.
        If e.KeyCode = Keys.Right Then grd.Select()
    End Sub
    Private Sub grd_Load(sender As Object, e As EventArgs) Handles grd.Load
    End Sub
End Class
