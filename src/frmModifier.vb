''' <summary>
''' Lets the user add a modifier name to tblModifier or rename an existing one. LoadWindow must be
''' called before the form loads, because the Load handler reads EditMode and RefId to fill the text
''' box with the current name. Load also adds every stored name to the text box's autocomplete list.
''' Saving, by button or F2, checks permission and duplicates, then builds an UPDATE or an INSERT.
''' Afterwards the form closes when editing, or clears the box for another entry when adding.
''' </summary>
Public Class frmModifier
    Dim obj As New clsdbConnect("")
    Private EditMode As Boolean
    Private tp As Boolean
    Private RefId As Integer
    Private objItem As Object = Nothing


    Private Sub frmModifier_Resize(sender As System.Object, e As System.EventArgs) Handles Me.Resize
        ' Centres the form on frmMain's size, shifted left 7 and up 100. For example, with frmMain
        ' at 1000x800 and this form at 400x300, Left = 500-200-7 = 293 and Top = 400-150-100 =
        ' 150.
        Me.Left = frmMain.Size.Width / 2 - Me.Size.Width / 2 - 7
        Me.Top = frmMain.Size.Height / 2 - Me.Size.Height / 2 - 100
    End Sub


    ''' <summary>
    ''' Stores the mode and target row for the Load and Save handlers. RefId only matters in edit
    ''' mode; tp and objItem are stored but not read anywhere in this class.
    ''' </summary>
    Public Sub LoadWindow(_EditMode As Boolean, Optional _RefId As Integer = 0, Optional _tp As Boolean = False, Optional _objItem As Object = Nothing)
        EditMode = _EditMode
        tp = _tp
        RefId = _RefId
        objItem = _objItem
    End Sub

    Private Sub frmModifier_KeyDown(sender As System.Object, e As System.Windows.Forms.KeyEventArgs) Handles Me.KeyDown
        ' Key code 113 is F2, a keyboard shortcut for Save.
        If e.KeyCode = 113 Then btnSave_Click(sender, e)
        If e.KeyCode = Keys.Escape Then
            Me.Close()
        End If
    End Sub

    Private Sub btnSave_Click(sender As System.Object, e As System.EventArgs) Handles btnSave.Click
        Try

            If EditMode Then
                If CheckPermission("Modifier", 2, True) = False Then Exit Sub
                ' Doubling single quotes keeps the name inside the SQL literal, so O'Neil becomes
                ' O''Neil. The ModifierID test lets a row keep its own name when renaming.
                If obj.isExist("SELECT [Modifier] FROM [tblModifier] WHERE [Modifier] ='" & txtModifier.Text.Replace("'", "''") & "' AND [ModifierID]<>" & RefId) Then
                    MsgBox("Modifier already Exist", MsgBoxStyle.OkOnly)
                    Exit Sub
                End If
            Else
                If CheckPermission("Modifier", 1, True) = False Then Exit Sub
                ' Duplicate names are rejected when adding and when renaming.
                If obj.isExist("SELECT [Modifier] FROM [tblModifier] WHERE [Modifier] ='" & txtModifier.Text.Replace("'", "''") & "'") Then
                    MsgBox("Modifier already Exist", MsgBoxStyle.OkOnly)
                    Exit Sub
                End If

            End If

            ''create SQL String
            If txtModifier.Text = "" Then
                MsgBox("You please enter Modifier", MsgBoxStyle.Information)
                txtModifier.Focus()
                Exit Sub
            End If
            Dim SQLstring As String

            Dim ExecuteSQL As Boolean

            If EditMode Then
                SQLstring = "UPDATE [tblModifier] SET [Modifier] ='" & txtModifier.Text.Replace("'", "''") & "' " & _
                "WHERE [ModifierID]=" & RefId
                If obj.ExecuteQuery(SQLstring) = 0 Then ExecuteSQL = True
            Else
                ' In add mode RefId is replaced by the value GetMaxID returns, and that value
                ' becomes the new row's ModifierID. Active is written as the text 'True'.
                RefId = obj.GetMaxID("[ModifierID]", "[tblModifier]")
                SQLstring = "INSERT INTO [tblModifier] ([ModifierID],[Modifier],[Active]) " & _
                 "VALUES(" & RefId & ",'" & txtModifier.Text.Replace("'", "''") & "','True')"

                If obj.ExecuteQuery(SQLstring) = 0 Then ExecuteSQL = True
            End If

            ' ExecuteSQL is True only when ExecuteQuery returned 0. Otherwise the form closes in
            ' edit mode, or the box is cleared in add mode.
            If ExecuteSQL = False Then
                If EditMode Then
                    Me.Close()
                Else
                    txtModifier.Text = ""
                    txtModifier.Focus()
                End If
            End If


        Catch ex As Exception
            MsgBox(ex.Message)
        End Try
        
    End Sub

    Private Sub frmModifier_Load(sender As System.Object, e As System.EventArgs) Handles MyBase.Load
        Try
            Dim ds As DataSet

            ds = obj.ExcuteSelectQuery("SELECT [Modifier] FROM [tblModifier]")

            For Each dr As DataRow In ds.Tables(0).Rows
                txtModifier.AutoCompleteCustomSource.Add(dr("Modifier").ToString())
            Next

            If EditMode Then
                ds = obj.ExcuteSelectQuery("SELECT [Modifier] FROM [tblModifier] WHERE [ModifierID]=" & RefId)
                ' If no row matches RefId, the box stays empty.
                For Each dr As DataRow In ds.Tables(0).Rows
                    txtModifier.Text = dr("Modifier").ToString
                Next
            End If
        Catch ex As Exception
            MsgBox(ex.Message)
        End Try
    End Sub
End Class
