' Lists the stock on hand for each batch sharing a given batch code, and returns the chosen
' batch's rate, MRP, stock and expiry to a sales form. Sale rate, MRP and expiry are fetched and
' shown only when the global MultipleBatchRate and GExpiry flags are set. The caller first calls
' Search to record the target form and row, then LoadWindow to fill the grid. Pressing Enter sends
' the picked row's values to frm.BatchRateLoad and closes the window.
Imports System.Windows.Forms

Public Class frmBatchRate
    ''' <summary>
    ''' Set by Search and used only when Enter is pressed, to send the values back to that form's
    ''' row SIndex.
    ''' </summary>
    Dim frm As frmSales
    Dim SIndex As Integer
    ''' <summary>
    ''' Shows the same optional columns that LoadWindow selects, so hidden columns are the ones left
    ''' empty.
    ''' </summary>
    Private Sub frmBatchRate_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        If MultipleBatchRate = True Then
            dgv.Columns("SRate").Visible = True
            dgv.Columns("MRP").Visible = True
        End If
        If GExpiry = True Then
            dgv.Columns("ExpDate").Visible = True
        End If

    End Sub

    Public Sub LoadWindow(ByVal BatchCode As String)
        Dim Fields As String = ""
        If MultipleBatchRate = True Then
            Fields = ",[SRate],[MRP]"
        End If
        Dim ExpFields As String = ""
        If GExpiry = True Then
            ExpFields = ",[ExpDate]"
        End If
        ' Stock on hand is total QtyIN minus total QtyOut per group. Because the optional fields
        ' are also grouped, one batch with two different rates gives two rows. For example,
        ' entries in 10, in 5 and out 3 at one rate give a single row with SOH 12. Single quotes
        ' in BatchCode are doubled before the code is inlined.
        Dim qry As String = "SELECT [BatchId],[BatchCode]" & Fields & ExpFields & ",(SUM([QtyIN])-SUM([QtyOut])) AS [SOH]  FROM [tblStockHistory] WHERE [BatchCode]='" & Replace(BatchCode, "'", "''") & "' GROUP BY [BatchId],[BatchCode]" & Fields & ExpFields
        Dim db As New clsdbConnect("")
        Dim tbl_Sales As DataTable = db.GetDataTable(qry)
        ' Clearing first means a repeated call replaces the rows instead of appending to them.
        dgv.Rows.Clear()
        For Each dr As DataRow In tbl_Sales.Rows
            dgv.Rows.Add()
            If MultipleBatchRate = True Then
                dgv.Rows(dgv.Rows.Count - 1).Cells("SRate").Value = dr("SRate").ToString
                dgv.Rows(dgv.Rows.Count - 1).Cells("MRP").Value = dr("MRP").ToString
            End If
            If GExpiry = True Then
                dgv.Rows(dgv.Rows.Count - 1).Cells("ExpDate").Value = dr("ExpDate").ToString
            End If
            dgv.Rows(dgv.Rows.Count - 1).Cells("SOH").Value = dr("SOH").ToString
        Next

    End Sub
    Public Sub Search(ByVal _frm As Object, ByVal _SIndex As Integer)
        frm = _frm
        SIndex = _SIndex
    End Sub

    Private Sub frmBatchRate_Activated(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Activated

    End Sub

    Private Sub frmBatchRate_Resize(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Resize
        If Me.WindowState = FormWindowState.Minimized Then Exit Sub
        ' Centres against frmMain's size, then shifts 250 left and 90 up. For example, a main
        ' width of 1200 and a form width of 400 give Left = 600 - 200 - 250 = 150.
        Me.Left = (frmMain.Size.Width / 2 - Me.Size.Width / 2) - 250
        Me.Top = (frmMain.Size.Height / 2 - Me.Size.Height / 2) - 90
    End Sub

    Private Sub frmBatchRate_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles Me.KeyDown
        If e.KeyCode = Keys.Escape Then
            Me.Close()
        End If
        ' Up and Tab pass this check but trigger nothing below it.
        If e.KeyCode = Keys.Down Or e.KeyCode = Keys.Up Or e.KeyCode = Keys.Tab Or e.KeyCode = Keys.Enter Then
            If e.KeyCode = Keys.Down Then
                If Not dgv.Focused Then
                    If dgv.RowCount > 0 Then
                        dgv.Focus()
                    End If
                End If
            End If

            If e.KeyCode = Keys.Enter Then
                Try
                    Dim Found As Boolean
                    Dim RowIndex As Integer
                    ' If several rows are selected, the last one found wins.
                    For i As Integer = 0 To dgv.Rows.Count - 1
                        If dgv.Rows(i).Selected = True Then
                            Found = True
                            RowIndex = i
                        End If
                    Next
                    If Found = True Then
                        Dim SRate As Double
                        Dim MRP As Double
                        Dim ExpDate As String = ""
                        Dim SOH As Double
                        If MultipleBatchRate = True Then
                            SRate = Val(dgv.Rows(RowIndex).Cells("SRate").Value)
                            MRP = Val(dgv.Rows(RowIndex).Cells("MRP").Value)
                        End If
                        SOH = Val(dgv.Rows(RowIndex).Cells("SOH").Value)
                        If GExpiry = True Then
                            ExpDate = dgv.Rows(RowIndex).Cells("ExpDate").Value
                        End If
                        ' When the flags are off, SRate and MRP stay 0 and ExpDate stays empty.
                        frm.BatchRateLoad(SRate, MRP, SOH, SIndex, ExpDate)
                        Me.Close()
                    Else
                        ' With no selected row the first row is used. An empty grid leaves the
                        ' window open.
                        If dgv.Rows.Count > 0 Then
                            Dim SRate As Double
                            Dim MRP As Double
                            Dim ExpDate As String = ""
                            Dim SOH As Double
                            If MultipleBatchRate = True Then
                                SRate = Val(dgv.Rows(0).Cells("SRate").Value)
                                MRP = Val(dgv.Rows(0).Cells("MRP").Value)
                            End If
                            SOH = Val(dgv.Rows(0).Cells("SOH").Value)
                            If GExpiry = True Then
                                ExpDate = dgv.Rows(0).Cells("ExpDate").Value
                            End If
                            frm.BatchRateLoad(SRate, MRP, SOH, SIndex, ExpDate)
                            Me.Close()
                        End If
                    End If

                Catch ex As Exception

                End Try
            End If
        End If
    End Sub
End Class
