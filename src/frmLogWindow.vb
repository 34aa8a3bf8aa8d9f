''' <summary>
''' Shows the activity log entries between two picked dates in a grid. LogShow queries the log
''' table, rebuilds the grid's header row and columns from the result, then fills one grid row per
''' record. The form's load, the Show button and F5 all call LogShow, and Escape closes the form.
''' Resizing keeps the form centred relative to frmMain's size.
''' </summary>
Public Class frmLogWindow

    Private Sub btnShow_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnShow.Click
        LogShow()
    End Sub
    Public Sub LogShow()
        Dim _db As New clsdbConnect("")
        Dim _dsTemp As New DataSet
        Dim SqlStr As String
        ' From starts at midnight; To covers the whole picked day. LogDate is selected twice so
        ' the Date and Time aliases can be formatted separately below.
        SqlStr = "SELECT [LogDate] AS [Date],[LogDate] AS [Time],[UserName],[Activity],[Description],[ComputerName] FROM [tblLog] WHERE [LogDate] >= '" & dtpFrom.Value.Date.ToString("yyyyMMdd", System.Globalization.CultureInfo.InvariantCulture) & "' AND [LogDate] < '" & dtpTo.Value.Date.AddDays(1).ToString("yyyyMMdd", System.Globalization.CultureInfo.InvariantCulture) & "' ORDER BY [LogId]"
        _dsTemp = _db.ExcuteSelectQuery(SqlStr)
        ' Grid column 0 stays empty, and each result field i goes to grid column i+1. With six
        ' fields, Cols grows from 2 to 8.
        grd.Cols = 2
        Dim Row As Integer
        Dim Col As Integer

        For Col = 0 To _dsTemp.Tables(0).Columns.Count - 1
            grd.Cell(0, Col + 1).Text = _dsTemp.Tables(0).Columns(Col).Caption
            grd.Column(Col + 1).Locked = True
            grd.Cols += 1
        Next
        ' Resetting to two rows drops the previous results. Each record then fills row Row+1, and
        ' the row count grows by one after it.
        grd.Rows = 2
        ' By the SELECT order, grid columns 5 and 6 hold Description and ComputerName.
        grd.Column(5).Width = 250
        grd.Column(6).Width = 150
        For Row = 0 To _dsTemp.Tables(0).Rows.Count - 1
            For col1 As Integer = 0 To _dsTemp.Tables(0).Columns.Count - 1

                If _dsTemp.Tables(0).Columns(col1).ColumnName = "Date" Then
                    grd.Cell(Row + 1, col1 + 1).Text = Convert.ToDateTime(_dsTemp.Tables(0).Rows(Row).Item(col1)).ToString("dd-MMM-yyyy")
                ElseIf _dsTemp.Tables(0).Columns(col1).ColumnName = "Time" Then
                    ' This is a 12-hour clock, so 14:05 shows as 02:05 PM.
                    grd.Cell(Row + 1, col1 + 1).Text = Convert.ToDateTime(_dsTemp.Tables(0).Rows(Row).Item(col1)).ToString("hh:mm tt")
                Else
                    grd.Cell(Row + 1, col1 + 1).Text = _dsTemp.Tables(0).Rows(Row).Item(col1).ToString
                End If


            Next
            grd.Rows += 1
        Next
    End Sub

    Private Sub frmLogWindow_Resize(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Resize
        ' The form is centred against frmMain's width and height only, not its screen position.
        Me.Left = (My.Forms.frmMain.Size.Width / 2) - (Me.Size.Width / 2) - 7
        Me.Top = (My.Forms.frmMain.Size.Height / 2) - (Me.Size.Height / 2) - 50
    End Sub

    Private Sub frmLogWindow_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles Me.KeyDown
        If e.KeyCode = Keys.F5 Then
            LogShow()
        End If
        ' Key code 27 is Escape.
        If e.KeyCode = 27 Then
            Me.Close()
        End If

    End Sub

    Private Sub frmLogWindow_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        LogShow()
    End Sub
End Class
