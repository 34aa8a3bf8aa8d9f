Public Class DataTests
    ' The saves rest on this: the data class runs on the connection that holds the form's
    ' transaction, so a rollback takes back everything written since it began.
    <Fact>
    Public Sub RollbackTakesBackTheFormsWrites()
        TestApp.Login()
        Dim obj As New clsdbConnect("")
        Dim Id As Integer = obj.GetMaxID("[AreaID]", "[tblArea]")
        mdlMain.Trans = mdlMain.cn.BeginTransaction
        Assert.Equal(1, obj.ExecuteQuery("INSERT INTO [tblArea] ([AreaID],[Area]) VALUES (" & Id & ",'ROLLBACK " & Id & "')"))
        Assert.True(obj.isExist("SELECT [Area] FROM [tblArea] WHERE [AreaID]=" & Id))
        mdlMain.Trans.Rollback()
        Assert.False(obj.isExist("SELECT [Area] FROM [tblArea] WHERE [AreaID]=" & Id))
    End Sub

    ' Voucher numbers run per voucher type; a failed statement shows its error and counts 0.
    <Fact>
    Public Sub VoucherNumbersRunPerTypeAndErrorsCountZero()
        TestApp.Login()
        Dim obj As New clsdbConnect("")
        Assert.Equal(1, obj.GetVchID("AN", "tblSales", "NoSuchType"))
        Assert.Equal(0, obj.ExecuteQuery("UPDATE [tblNoSuchTable] SET [X]=1"))
        Assert.Single(TestApp.Messages)
    End Sub
End Class
