''' <summary>
''' Shows a progress window. ShowProgress opens it and sets the bar's range, title and style, with
''' Marquee for unknown lengths. Each Progress call sets the bar value and status, and the window
''' closes itself when the value reaches the stored maximum.
''' </summary>
Public Class frmProgressEvent
    Dim Maximum As Integer
    Private Sub tblFrame_Paint(ByVal sender As System.Object, ByVal e As System.Windows.Forms.PaintEventArgs) Handles tblFrame.Paint

    End Sub

    Sub ShowProgress(ByVal Max As Integer, ByVal Title As String, Optional ByVal Marque As Boolean = False)
        Show()
        pbrEvent.Maximum = Max
        Maximum = Max
        lblTitle.Text = Title
        pbrEvent.Style = ProgressBarStyle.Blocks
        If Marque Then pbrEvent.Style = ProgressBarStyle.Marquee
    End Sub

    Sub Progress(Optional ByVal Status As String = "", Optional ByVal value As Integer = 1)
        pbrEvent.Value = value
        lblStatus.Text = Status
        If Maximum = pbrEvent.Value Then Close()
    End Sub
End Class
