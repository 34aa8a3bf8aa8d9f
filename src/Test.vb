''' <summary>
''' Form whose load handler gives grid grd two rows and makes column 3 checkbox cells; Button1's
''' click handler is empty.
''' </summary>
Public Class Test


    Private Sub Button1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button1.Click
    End Sub

    Private Sub Form2_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        grd.Rows = 2
        grd.Column(3).CellType = FlexCell.CellTypeEnum.CheckBox

    End Sub
End Class
