' Holds process-wide state for the logged-in user, the company, feature switches and rounding,
' plus shared helpers that forms call. The helpers fill list controls from queries through
' clsdbConnect, read and write key/value settings in tblSettings and the registry, check group
' permissions, spell amounts in words with crore/lakh grouping, keep the in-memory ledger table
' dtLedger in step, gzip data, write to a serial pole display, and bring an older database schema
' up to date step by step. Globals such as UserGroup, UserGroupId, GRupee/GRupees/GPaise,
' GPoleDisplayPort, FyStartDate/FyEndDate and dtLedger must be set before the helpers that read
' them run. Several helpers catch exceptions and show a message box or drop them, so callers often
' see only a default result.
Imports System.Data.SqlClient
Imports System.Security.Cryptography
Imports System.IO
Imports System.Windows.Forms
Imports Microsoft.Win32
Imports System.IO.Compression
Imports System.IO.Ports

Module mdlMain
    Public UserID As Integer
    Public UserName As String
    Public Password As String
    ''' <summary>
    ''' CheckPermission puts this id into its permission query, while UserGroup is compared
    ''' case-insensitively with ADMIN to skip the lookup.
    ''' </summary>
    Public UserGroupId As Integer
    Public UserGroup As String
    Public DisplayName As String
    Public GPermissionSet As String
    Public FyStartDate As Date
    Public FyEndDate As Date
    Public LoginDate As Date
    Public GCompanyCode As String
    Public GCompanyName As String
    Public GCompanyAddress As String
    Public GCompanyGSTIN As String
    Public GCompanyState As String
    Public IsRegistered As Boolean
    Public LicenseKey As String
    Public MultiUser As Boolean
    Public BarCode As Boolean
    Public MultipleBatchRate As Boolean
    Public GLockSaleRate As Boolean
    Public BillWise As Boolean
    Public GAutoRoundoff As Boolean
    Public GExpiry As Boolean
    Public GPrintMessage As Boolean
    Public GKOTLock As Boolean

    Public dtIM As DataTable
    Public acsItem As AutoCompleteStringCollection
    Public PNAME As String

    Public GKeypadSound As Boolean
    Public GSetFocustoQty As Boolean
    Public GLockTaxType As Boolean
    Public GFloor As Boolean
    Public GResetInvNo As Boolean
    Public GModifiers As Boolean
    Public GReprint As Boolean

    Public FixCFormat As String
    Public FixBFormat As String
    Public FixQFormat As String
    Public FixPFormat As String

    Public GCounter As Boolean
    Public GCategoryKOTPrint As Boolean
    Public GRecipeManager As Boolean
    ''' <summary>
    ''' Must already be created with LedgerID, LedgerName, AliasName, AccountGroupID and
    ''' AccountGroup columns before the LMRows helpers run, because they swallow every error and
    ''' would otherwise silently do nothing.
    ''' </summary>
    Public dtLedger As DataTable
    Public GLiveAppUrl As String
    Public GFoodDeliveryService As Boolean
    Public GPoleDisplay As Boolean
    ''' <summary>
    ''' Port name that PoleDisplay opens anew on each call.
    ''' </summary>
    Public GPoleDisplayPort As String
    Public GPettyPOS As Boolean
    Public GOpeningStock As Boolean
    Public GCashDesk As Boolean
    Public GUpdateItemRate As Boolean
    Public GPriceList As Boolean
    Public GFree As Boolean
    Public GSales As Boolean
    Public GKOT As Boolean
    Public GPettySales As Boolean
    Public GQuotation As Boolean
    Public GDebitCreditNote As Boolean
    Public GPurchaseSalesOrder As Boolean
    Public GDeliveryReceiptNote As Boolean
    Public GOrderProcessing As Boolean
    Public GNoteProcessing As Boolean
    Public GJournalContra As Boolean
    Public GPhysicalStock As Boolean
    Public GProduction As Boolean
    Public GServiceReceipt As Boolean
    Public GStockTransfer As Boolean
    Public GItemDiscount As Boolean
    Public GItemDescription As Boolean
    Public GLockMixedMode As Boolean
    Public GEditKOTRate As Boolean
    Public GMailAddress As String
    Public GMailPassword As String
    Public GShowCess As Boolean
    Public GWarnItemExist As Boolean
    Public GHidePRate As Boolean
    Public TSStartDate As Date
    Public TSEndDate As Date
    Public GRegExpiry As Boolean
    Public GRegExpiryDate As Date

    Public DataSource As String
    Public Trans As SqlTransaction
    Public cn As SqlConnection

    Public GST As Boolean = True
    Public AdvancedSearch As Boolean = True
    Public FloodCessPer As Integer = 0
    ''' <summary>
    ''' This default and the currency word defaults below apply until other code assigns them.
    ''' </summary>
    Public GCountry As String = "UAE"
    Public GVATPer As Integer = 5
    Public GQtyRound As Integer = 2
    Public GPriceRound As Integer = 2
    Public GCurrencyRound As Integer = 2
    Public GBillAmountRound As Integer = 2
    ''' <summary>
    ''' InWords uses GRupee when the integer part is exactly 1, GRupees when it is greater than 1,
    ''' and GPaise after the words for the fraction digits.
    ''' </summary>
    Public GRupee As String = "Rupee"
    Public GRupees As String = "Dirham"
    Public GPaise As String = "Fils"
    Public GSummarizeInvoice As Boolean = True
    Public GFullPOS As Boolean = True
    Public GUpperCasing As Boolean = True
    Public GPOS As Boolean = True
    Public GPOSKOT As Boolean = True
    Public GSingleTableKOT As Boolean = True

    Public GAutoBackup As Boolean = True
    ''' <summary>
    ''' Evaluated once, when the module is first touched, from the executable's folder.
    ''' </summary>
    Public GAutoBackupPath As String = Application.StartupPath & "\Backup"

    Public DataBaseName As String = "TVRDEMO"
    Public ServerModel As String = "SERVER"
    ''' <summary>
    ''' CheckPermission maps each value to a column of tblUserPermissions; Edit maps to the [UPDATE]
    ''' column rather than one named EDIT.
    ''' </summary>
    Public Enum PermissionAction
        View = 0
        Create = 1
        Edit = 2
        Delete = 3
        Cancel = 4
        Print = 5
    End Enum

    ''' <summary>
    ''' Members carry explicit values, so reordering them or adding new ones does not change the
    ''' stored ledger ids.
    ''' </summary>
    Public Enum LI
        OpeningBalance = 1
        Capital = 2
        Cash = 3
        Bank = 4
        Sales = 5
        Purchase = 6
        SalesReturn = 7
        PurchaseReturn = 8
        GSTCollected = 22
        GSTPaid = 23
        OtherIncome = 24
        OtherExpense = 25
        FreightCharges = 31
        CustomsDuty = 33
    End Enum
    ''' <summary>
    ''' List controls show an item through ToString, so Description is what the user sees while
    ''' Value carries the key. FillItemData stores Value as a String, whereas AddItemData stores an
    ''' Integer.
    ''' </summary>
    Public Class ValueDescriptionPair
        Public Value As Object
        Public Description As String
        Public Sub New(ByVal NewValue As Object, ByVal NewDescription As String)
            Value = NewValue
            Description = NewDescription
        End Sub
        Public Overrides Function ToString() As String
            Return Description
        End Function
    End Class
    ''' <summary>
    ''' Runs Query and loads it into ctl: for combo boxes and checked list boxes, column 0 becomes
    ''' Value and column 1 becomes Description. For a TextBox, only column 0 feeds its autocomplete
    ''' list. The type is matched by its exact full name, so a derived control class matches no
    ''' branch and is left unchanged. Members are late-bound on Object.
    ''' </summary>
    Public Sub FillItemData(ctl As Object, Query As String, Optional ByVal SelectFirst As Boolean = True)
        Try
            Dim cDbConnect As New clsdbConnect("")
            Dim ds As DataSet = cDbConnect.ExcuteSelectQuery(Query)
            If ctl.GetType.ToString = "System.Windows.Forms.ComboBox" Or ctl.GetType.ToString = "FlexCell.ComboBox" Then
                ctl.Items.Clear()
                For Each rw As DataRow In ds.Tables(0).Rows
                    ' Even numeric ids are stored as strings here, so a caller reading Value back
                    ' must convert it.
                    ctl.Items.Add(New mdlMain.ValueDescriptionPair(rw(0).ToString, rw(1).ToString))
                Next
                ' Only the combo box branch selects anything. An empty result leaves the list
                ' cleared with no selection.
                If SelectFirst Then
                    If ctl.Items.Count > 0 Then
                        ctl.SelectedIndex = 0
                    End If
                End If
            End If

            If ctl.GetType.ToString = "System.Windows.Forms.TextBox" Then
                For Each rw As DataRow In ds.Tables(0).Rows
                    ' Entries are appended without clearing first, so calling this twice on the
                    ' same TextBox adds the rows again.
                    ctl.AutoCompleteCustomSource.Add(rw(0).ToString)
                Next
            End If

            If ctl.GetType.ToString = "System.Windows.Forms.CheckedListBox" Then
                ctl.Items.Clear()
                For Each rw As DataRow In ds.Tables(0).Rows
                    ctl.Items.Add(New mdlMain.ValueDescriptionPair(rw(0).ToString, rw(1).ToString))
                Next
            End If
        Catch ex As Exception
            ' On any failure, including a query error, the control keeps whatever was added before
            ' the exception.
            MsgBox(ex.Message, MsgBoxStyle.Exclamation)
        End Try
    End Sub
    ''' <summary>
    ''' Appends one pair and shows it as the current text. Text is blanked first so the change
    ''' events still fire when the text already equals DisplayMember.
    ''' </summary>
    Public Sub AddItemData(ctl As Object, ValueMember As Integer, DisplayMember As String)
        ctl.Items.Add(New mdlMain.ValueDescriptionPair(ValueMember, DisplayMember))
        ctl.text = ""
        ctl.Text = DisplayMember
    End Sub

    ''' <summary>
    ''' Meant for a KeyDown handler: Enter sends Tab to move forward, and Shift+Enter sends
    ''' Shift+Tab to move back. e.Handled is not set, so the control still receives the Enter key.
    ''' </summary>
    Public Sub SetFocus(e As KeyEventArgs)
        If e.KeyCode = Keys.Enter And Not e.Shift Then
            SendKeys.Send("{TAB}")
        End If
        If e.KeyCode = Keys.Enter And e.Shift Then
            SendKeys.Send("+{TAB}")
        End If
    End Sub

    Public Function GetSystemName() As String
        Return My.Computer.Name
    End Function
    ''' <summary>
    ''' Single quotes in KeyName are doubled to keep the SQL literal intact. Any exception yields an
    ''' empty string, so the caller cannot tell a failure from an empty value.
    ''' </summary>
    Public Function GetSettings(ByVal KeyName As String) As String
        Dim cDbConnect As New clsdbConnect("")
        Dim KeyValue As String = ""
        Try
            KeyValue = cDbConnect.GetValue("SELECT [KeyValue] FROM [tblSettings] WHERE [KeyName]='" & Replace(KeyName, "'", "''") & "'")
            GetSettings = KeyValue
        Catch ex As Exception
            GetSettings = KeyValue
        End Try
    End Function
    ''' <summary>
    ''' Declared without a return type, so it returns Object: the Template column as
    ''' clsdbConnect.GetPrintTemplate returns it, or Nothing if the lookup throws.
    ''' </summary>
    Public Function GetPrintScheme(ByVal VchType As String, ByVal Scheme As String)
        Dim cDbConnect As New clsdbConnect("")
        Dim Template As Object = Nothing
        Try
            Template = cDbConnect.GetPrintTemplate("SELECT [Template] FROM [tblPrintScheme] WHERE [Scheme]='" & Replace(Scheme, "'", "''") & "' AND [VchType]='" & Replace(VchType, "'", "''") & "'")
            GetPrintScheme = Template
        Catch ex As Exception
            GetPrintScheme = Nothing
        End Try
    End Function
    ''' <summary>
    ''' Members of the ADMIN group, in any letter case, pass without touching the database.
    ''' Otherwise the permission is granted when clsdbConnect.Action reports true for the selected
    ''' column of the group's row. Msg only suppresses the denial message, not the message shown for
    ''' an exception.
    ''' </summary>
    Public Function CheckPermission(Item As String, Action As Short, Optional Msg As Boolean = True) As Boolean
        Try
            If UCase(UserGroup) = "ADMIN" Then
                Return True
            End If

            Dim cDbConnect As New clsdbConnect("")
            Dim Q As String = ""
            Dim Str As String = ""
            If Action = PermissionAction.View Then Str = "[VIEW]"
            If Action = PermissionAction.Create Then Str = "[CREATE]"
            If Action = PermissionAction.Edit Then Str = "[UPDATE]"
            If Action = PermissionAction.Delete Then Str = "[DELETE]"
            If Action = PermissionAction.Cancel Then Str = "[CANCEL]"
            ' An Action outside 0 to 5 leaves Str empty, so the query is malformed and the Catch
            ' branch returns False.
            If Action = PermissionAction.Print Then Str = "[PRINT]"

            Q = "SELECT " & Str & " FROM [tblUserPermissions] WHERE [UserGroupId]=" & UserGroupId & " AND [Permission]='" & Replace(Item, "'", "''") & "'"

            If cDbConnect.Action(Q) Then
                Return True
            Else
                If Msg Then MsgBox("You are not permitted to perform this action", MsgBoxStyle.Exclamation)
                Return False
            End If
        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.Information)
            Return False
        End Try
    End Function
    ''' <summary>
    ''' Spells an amount in Indian grouping. The amount is formatted to two decimals and left-padded
    ''' to 12 characters: nine integer digits, the point and two fraction digits. Pairs of digits
    ''' then give crore, lakh and thousand, one digit gives hundreds, and a pair gives the tens and
    ''' units. Example: 1215.50 becomes "     1215.50"; the crore and lakh pairs are blank, " 1"
    ''' gives One Thousand, 2 gives Two Hundred, and 15 gives Fifteen. GRupees follows, then And
    ''' Fifty GPaise, then Only. Amounts with more than nine integer digits are not padded, so the
    ''' grouping shifts.
    ''' </summary>
    Public Function InWords(amt) As Object
        Dim SS
        'Define two  arrays. One with numbers and their equivalents
        Dim UznA(19) As String 'Unit number array
        ' Indexes 0 and 1 stay Nothing. Concatenating Nothing adds no text, so a round tens value
        ' such as 50 adds no units word.
        Dim TnA(9) As String 'Tenths number array
        Dim NA As String 'Inwords number string 

        'Populate the arrays
        UznA(1) = "One"
        UznA(2) = "Two"
        UznA(3) = "Three"
        UznA(4) = "Four"
        UznA(5) = "Five"
        UznA(6) = "Six"
        UznA(7) = "Seven"
        UznA(8) = "Eight"
        UznA(9) = "Nine"
        UznA(10) = "Ten"
        UznA(11) = "Eleven"
        UznA(12) = "Twelve"
        UznA(13) = "Thirteen"
        UznA(14) = "Fourteen"
        UznA(15) = "Fifteen"
        UznA(16) = "Sixteen"
        UznA(17) = "Seventeen"
        UznA(18) = "Eighteen"
        UznA(19) = "Nineteen"
        TnA(2) = "Twenty"
        TnA(3) = "Thirty"
        TnA(4) = "Fourty"
        TnA(5) = "Fifty"
        TnA(6) = "Sixty"
        TnA(7) = "Seventy"
        TnA(8) = "Eighty"
        TnA(9) = "Ninety"

        'Line the figures up and pad the left  with zeroes
        SS = amt
        ' The "Fixed" named format rounds to two decimals with no thousands separators, which the
        ' positional slicing below depends on.
        SS = Format(SS, "FIXED")

        Dim AL As Integer
        AL = Len(SS)
        If AL < 12 Then
            SS = Space(12 - AL) & SS
        End If
        'convert line-up figures into characters
        Dim X As Integer
        X = 1
        Do While X < 4
            'check unit numbers
            If Val(Left(SS, 2)) < 20 And Val(Left(SS, 2)) > 0 Then
                NA = NA & UznA(Val(Left(SS, 2)))
            ElseIf Val(Left(SS, 2)) > 19 Then
                'Check Tenth numbers
                NA = NA & TnA(Val(Left(SS, 1)))
                NA = NA & UznA(Val(Right(Left(SS, 2), 1)))
            End If
            ' A scale word is added only when its pair is non-zero, so 1,00,05,000 gives Crore and
            ' Thousand but no Lakh.
            If X = 1 And Val(Left(SS, 2)) > 0 Then
                NA = NA & " Crore "
            ElseIf X = 2 And Val(Left(SS, 2)) > 0 Then
                NA = NA & " Lakh "
            ElseIf X = 3 And Val(Left(SS, 2)) > 0 Then
                NA = NA & " Thousand "
            End If
            ' Drops the pair just read, so Left(SS, 2) always looks at the next group.
            SS = Mid(SS, 3)
            X = X + 1
        Loop
        If Val(Left(SS, 1)) > 0 Then
            NA = NA & UznA(Val(Left(SS, 1))) & " Hundred "
        End If
        ' Drops the hundreds digit and leaves the tens, the units, the point and the fraction.
        SS = Mid(SS, 2)
        If Val(Left(SS, 2)) < 20 And Val(Left(SS, 2)) > 0 Then
            NA = NA & UznA(Val(Left(SS, 2)))

        ElseIf Val(Left(SS, 2)) > 19 Then
            'Check Tenth numbers 
            NA = NA & TnA(Val(Left(SS, 1)))
            NA = NA & UznA(Val(Right(Left(SS, 2), 1)))
        End If

        ' Skips the tens, the units and the point, leaving only the two fraction digits. The
        ' currency word is chosen from the integer part and the "And ... Paise" part from these.
        SS = Mid(SS, 4)
        ' The currency word comes from the integer part alone. An amount such as 0.50 gets no
        ' currency word, only the And ... GPaise part.
        If Fix(Val(Format(amt, "FIXED"))) > 1 Then
            NA = NA & " " & GRupees & " "
        ElseIf Fix(Val(Format(amt, "FIXED"))) = 1 Then
            NA = NA & " " & GRupee & " "
        End If

        If Val(SS) > 0 Then
            NA = NA & " And "
            ' The two fraction digits reuse the same under-20 and tens logic, so .05 gives Five
            ' and .50 gives Fifty.
            If Val(Left(SS, 2)) < 20 And Val(Left(SS, 2)) > 0 Then
                NA = NA & UznA(Val(Left(SS, 2)))
            ElseIf Val(Left(SS, 2)) > 19 Then
                'Check Tenth numbers
                NA = NA & TnA(Val(Left(SS, 1)))
                NA = NA & UznA(Val(Right(Left(SS, 2), 1)))
            End If
            NA = NA & " " & GPaise & " "
        End If

        ' SS was consumed by the slicing, so the amount is formatted again to test its sign.
        SS = amt
        SS = Format(SS, "FIXED")

        ' Zero and negative amounts give just "Zero", with no currency word.
        If Val(SS) > 0 Then
            InWords = NA & "Only"
        Else
            InWords = "Zero"
        End If
    End Function
    ''' <summary>
    ''' Replaces a key by deleting its rows and inserting a new one, with the ID from
    ''' clsdbConnect.GetMaxID and this machine's name. The two statements run separately, so if the
    ''' insert fails after the delete, the key is left absent and the error is shown.
    ''' </summary>
    Public Sub SetSettings(ByVal KeyName As String, ByVal KeyValue As String)
        Dim cDbConnect As New clsdbConnect("")
        Try
            cDbConnect.ExecuteQuery("DELETE FROM [tblSettings] WHERE [KeyName]='" & Replace(KeyName, "'", "''") & "'")
            Dim Id As Integer = cDbConnect.GetMaxID("[ID]", "[tblSettings]")
            cDbConnect.ExecuteQuery("INSERT INTO [tblSettings]([ID],[KeyName],[KeyValue],[SystemName]) VALUES('" & Id & "','" & Replace(KeyName, "'", "''") & "','" & Replace(KeyValue, "'", "''") & "','" & Replace(GetSystemName(), "'", "''") & "')")
        Catch ex As Exception
            MsgBox(ex.Message)
        End Try
    End Sub
    ''' <summary>
    ''' Writes a string value under Software in HKEY_LOCAL_MACHINE. Each level is opened writable
    ''' and created with CreateSubKey, which also opens an existing key, so repeated calls are
    ''' harmless. The process needs write access to that hive.
    ''' </summary>
    Public Sub SetRegValue(ByVal Section As String, ByVal Key As String, ByVal Value As String)
        Dim rgKey As RegistryKey = Registry.LocalMachine.OpenSubKey("Software", True)
        rgKey.CreateSubKey("TALDEVO")
        rgKey.Close()

        rgKey = Registry.LocalMachine.OpenSubKey("Software\TALDEVO", True)
        rgKey.CreateSubKey(Section)
        rgKey.Close()

        rgKey = Registry.LocalMachine.OpenSubKey("Software\TALDEVO\" & Section, True)
        rgKey.SetValue(Key, Value)
        rgKey.Close()
    End Sub
    ''' <summary>
    ''' Ensures the same key path exists before reading, so even a read needs write access to
    ''' HKEY_LOCAL_MACHINE. A missing value yields an empty string. The function has no declared
    ''' type, so it returns Object.
    ''' </summary>
    Public Function GetRegValue(ByVal Section As String, ByVal Key As String)
        Dim Value As String
        Dim rgKey As RegistryKey = Registry.LocalMachine.OpenSubKey("Software", True)
        rgKey.CreateSubKey("TALDEVO")
        rgKey.Close()

        rgKey = Registry.LocalMachine.OpenSubKey("Software\TALDEVO", True)
        rgKey.CreateSubKey(Section)
        rgKey.Close()

        rgKey = Registry.LocalMachine.OpenSubKey("Software\TALDEVO\" & Section, True)
        Value = rgKey.GetValue(Key, "")
        rgKey.Close()
        Return Value
    End Function
    ''' <summary>
    ''' Adds one ledger row to the shared cache. Errors such as a missing column or a Nothing table
    ''' are silently ignored.
    ''' </summary>
    Public Sub LMRowsAdd(ByVal LID As Integer, ByVal LedgerName As String, ByVal AliasName As String, ByVal AccountGroupID As Integer, ByVal AccountGroup As String)
        Try
            Dim drLedger As DataRow = dtLedger.NewRow
            drLedger("LedgerID") = LID
            drLedger("LedgerName") = LedgerName
            drLedger("AliasName") = AliasName
            drLedger("AccountGroupID") = AccountGroupID
            drLedger("AccountGroup") = AccountGroup
            dtLedger.Rows.Add(drLedger)
        Catch ex As Exception
        End Try
    End Sub
    ''' <summary>
    ''' Updates every row whose LedgerID matches, not only the first. A comparison that throws, such
    ''' as against DBNull, ends the loop silently.
    ''' </summary>
    Public Sub LMRowsUpdate(ByVal LID As Integer, ByVal LedgerName As String, ByVal AliasName As String, ByVal AccountGroupID As Integer, ByVal AccountGroup As String)
        Try
            For Each dr As DataRow In dtLedger.Rows
                If dr("LedgerID") = LID Then
                    dr("LedgerName") = LedgerName
                    dr("AliasName") = AliasName
                    dr("AccountGroupID") = AccountGroupID
                    dr("AccountGroup") = AccountGroup
                End If
            Next
        Catch ex As Exception
        End Try
    End Sub
    ''' <summary>
    ''' Removes only the first row with a matching LedgerID.
    ''' </summary>
    Public Sub LMRowsRemove(ByVal LID As Integer)
        Dim Flg As Boolean
        Try
            Dim c As Integer = 0
            For c = 0 To dtLedger.Rows.Count - 1
                If dtLedger.Rows(c)("LedgerID") = LID Then
                    Flg = True
                    Exit For
                End If
            Next
            ' After Exit For, c still holds the matching index. Flg stops a removal when the loop
            ' ran to the end with no match.
            If Flg Then dtLedger.Rows.RemoveAt(c)
        Catch ex As Exception
        End Try
    End Sub
    ''' <summary>
    ''' Returns the gzip-compressed bytes of data. ToArray is called only after the GZipStream is
    ''' disposed, because disposal writes the final block and trailer; reading earlier would give a
    ''' truncated stream. Disposing the GZipStream also closes output, and MemoryStream.ToArray
    ''' still works on a closed stream.
    ''' </summary>
    Public Function Compress(ByVal data As Byte()) As Byte()
        Using output As New MemoryStream()
            Using input As New MemoryStream(data)
                Using gzip As New GZipStream(output, CompressionMode.Compress)
                    input.CopyTo(gzip)
                End Using
            End Using
            Return output.ToArray()
        End Using
    End Function

    ''' <summary>
    ''' The caller picks the encoding, and DecompressString must be given the same one to get the
    ''' text back.
    ''' </summary>
    Public Function CompressString(ByVal s As String, ByVal encoding As System.Text.Encoding) As Byte()
        Dim inputData As Byte() = encoding.GetBytes(s)
        Return Compress(inputData)
    End Function

    ''' <summary>
    ''' Base64 makes the compressed bytes storable in a text column or setting.
    ''' </summary>
    Public Function CompressStringToBase64(ByVal s As String, ByVal encoding As System.Text.Encoding) As String
        Dim outputData As Byte() = CompressString(s, encoding)
        Return Convert.ToBase64String(outputData)
    End Function

    ''' <summary>
    ''' Inflates everything remaining in source. Disposing the GZipStream also closes source, so the
    ''' caller cannot reuse it afterwards.
    ''' </summary>
    Public Function Decompress(ByVal source As Stream) As Byte()
        Using gzip As New GZipStream(source, CompressionMode.Decompress)
            Using output As New MemoryStream()
                gzip.CopyTo(output)
                Return output.ToArray()
            End Using
        End Using
    End Function
    ''' <summary>
    ''' Wraps the array in a MemoryStream and delegates to the stream overload.
    ''' </summary>
    Public Function Decompress(ByVal data As Byte()) As Byte()
        Using input As New MemoryStream(data)
            Return Decompress(input)
        End Using
    End Function

    Public Function DecompressString(ByVal source As Stream, ByVal encoding As System.Text.Encoding) As String
        Dim data As Byte() = Decompress(source)
        Return encoding.GetString(data)
    End Function
    ''' <summary>
    ''' Opens the configured port at 9600 baud, 8 data bits, no parity, one stop bit and no
    ''' handshake. It writes the text as is and closes the port, so the port is held only for each
    ''' write.
    ''' </summary>
    Public Sub PoleDisplay(DisplayText As String)
        Try
            Dim sPort As New System.IO.Ports.SerialPort(GPoleDisplayPort, 9600, System.IO.Ports.Parity.None, 8, System.IO.Ports.StopBits.One)
            sPort.Handshake = Ports.Handshake.None
            sPort.Open()
            sPort.Write(DisplayText)
            sPort.Close()
        Catch ex As Exception
            MessageBox.Show(ex.Message)
        End Try
    End Sub
    ''' <summary>
    ''' Upgrades the schema in three blocks, guided by the Build in tblVersion. With flgVer False,
    ''' build stays 0 and every block runs. Build 1 jumps to check_a and build 2 to check_b; any
    ''' other value matches no case and runs everything from the start. Each backfill UPDATE runs
    ''' only when its ALTER succeeded, so a rerun does not overwrite data in columns that already
    ''' exist. F decides whether "Updated" is shown.
    ''' </summary>
    Public Sub UpdateDB(Optional Msg As Boolean = True, Optional DBName As String = "", Optional flgVer As Boolean = False)
        Dim cDbConnect As clsdbConnect
        If DBName = "" Then
            cDbConnect = New clsdbConnect("")
        Else
            cDbConnect = New clsdbConnect(DBName)
        End If

        Dim Q As String = ""
        Dim F As Boolean = False

        Dim build As Integer = 0
        ' Only when flgVer is True does the upgrade read the stored build; otherwise it assumes 0.
        If flgVer Then build = cDbConnect.GetID("SELECT [Build] FROM [tblVersion]")
        Select Case build
            Case 0
            Case 1
                GoTo check_a
            Case 2
                GoTo check_b
        End Select

        Q = "ALTER TABLE [tblEOD] ADD [OpeningDate] [DateTime] NULL,[ClosingDate] [DateTime] NULL,[UserID] [Int] NULL,[UserName] [varchar](50) NULL,[CounterId] [Int] NULL,[Counter] [varchar](50) NULL"
        ' The defaults below fill rows that existed before the columns were added.
        If cDbConnect.Execute(Q, False) Then
            ' Now is inlined in a fixed ISO 8601 layout, so the server reads it whatever the
            ' machine's date format.
            Q = "UPDATE [tblEOD] SET [OpeningDate]='" & Now.ToString("s") & "',[ClosingDate]='" & Now.ToString("s") & "',[UserID]=1,[UserName]='admin',[CounterId]=1,[Counter]='<COUNTER>'"
            cDbConnect.Execute(Q, False)
            F = True
        End If

        Q = "ALTER TABLE [tblCompanyMaster] ADD [TSStartDate] [DateTime] NULL,[TSEndDate] [DateTime] NULL"
        If cDbConnect.Execute(Q, False) Then
            ' yyyyMMdd with the invariant culture is the unseparated ISO form, which the server
            ' reads whatever the language settings.
            Q = "UPDATE [tblCompanyMaster] SET [TSStartDate]='" & FyStartDate.ToString("yyyyMMdd", System.Globalization.CultureInfo.InvariantCulture) & "',[TSEndDate]='" & FyEndDate.ToString("yyyyMMdd", System.Globalization.CultureInfo.InvariantCulture) & "'"
            cDbConnect.Execute(Q, False)
            F = True
        End If

        ' CostCenter is the primary key, so rerunning the MAIN and KITCHEN inserts fails on the
        ' key instead of duplicating rows. MAIN has id 1, which the backfills below write as
        ' CostCenterId.
        Q = "CREATE TABLE [tblCostCenter]([CostCenterId] [int] NULL,[CostCenter] [varchar](50) NOT NULL PRIMARY KEY,[Description] [varchar](50) NULL,[Active] [bit] NULL)"
        cDbConnect.Execute(Q, False)
        ' F is set whether or not these statements succeed, so a run from build 0 always reports
        ' "Updated" when Msg is True.
        F = True

        Q = "INSERT INTO [tblCostCenter] ([CostCenterId],[CostCenter],[Description],[Active]) VALUES (1,'MAIN','','True')"
        cDbConnect.Execute(Q, False)
        F = True

        Q = "INSERT INTO [tblCostCenter] ([CostCenterId],[CostCenter],[Description],[Active]) VALUES (2,'KITCHEN','','True')"
        cDbConnect.Execute(Q, False)
        F = True

        Q = "ALTER TABLE [tblPurchase] ADD [CostCenterId] [Int] NULL,[CostCenter] [varchar](50) NULL"
        If cDbConnect.Execute(Q, False) Then
            Q = "UPDATE [tblPurchase] SET [CostCenterId]=1,[CostCenter]='MAIN'"
            cDbConnect.Execute(Q, False)
            F = True
        End If

        Q = "CREATE TABLE [tblStockTransfer]([VchId] [int] NOT NULL,[VchNo] [varchar](20) NULL,[AN] [int] NULL,[VchDate] [datetime] NULL,[VchType] [varchar](50) NULL,[Qty] [float] NULL,[Amount] [money] NULL,[Narration] [nvarchar](200) NULL,[SalesManId] [int] NULL,[SalesMan] [nvarchar](50) NULL,[Date] [datetime] NULL,[UserId] [int] NULL,[FromCostCenterId] [int] NULL,[FromCostCenter] [varchar](50) NULL,[ToCostCenterId] [int] NULL,[ToCostCenter] [varchar](50) NULL)"
        cDbConnect.Execute(Q, False)

        Q = "CREATE TABLE [tblStockTransferDetails]([VchId] [int] NULL,[SlNo] [int] NULL,[BatchId] [int] NULL,[BatchType] [varchar](20) NULL,[BatchCode] [varchar](30) NULL,[ItemID] [int] NULL,[ItemCode] [nvarchar](50) NULL,[ItemName] [nvarchar](100) NULL,[Qty] [float] NULL,[PRate] [float] NULL,[CRate] [float] NULL,[SRate] [float] NULL,[MRP] [float] NULL,[Amount] [money] NULL) "
        cDbConnect.Execute(Q, False)

        Q = "ALTER TABLE [tblStockHistory] ADD [CostCenterId] [int] NULL"
        If cDbConnect.Execute(Q, False) Then
            Q = "UPDATE [tblStockHistory] SET [CostCenterId]=1"
            cDbConnect.Execute(Q, False)
            F = True
        End If

        Q = "ALTER TABLE [tblSales] ADD [CostCenterId] [int] NULL,[CostCenter] [varchar](50) NULL"
        If cDbConnect.Execute(Q, False) Then
            Q = "UPDATE [tblSales] SET [CostCenterId]=1,[CostCenter]='MAIN'"
            cDbConnect.Execute(Q, False)
            F = True
        End If

        Q = "CREATE TABLE [tblSubcategory]([SubcategoryID] [int] NULL,[Subcategory] [nvarchar](50) NULL,[ItemID] [int] NULL,[ItemCode] [nvarchar](50) NULL,[Rate] [float] NULL,[Active] [bit] NULL)"
        cDbConnect.Execute(Q, False)

        ' Recorded after the first block, so a later run with flgVer True goes straight to
        ' check_a.
        cDbConnect.Execute("UPDATE [tblVersion] SET [Build] = 1", False)

check_a:
        Q = "ALTER TABLE [tblOrder] ADD [FDS] [varchar](20) NULL"
        If cDbConnect.Execute(Q, False) Then
            Q = "UPDATE [tblOrder] SET [FDS]='DINE IN'"
            cDbConnect.Execute(Q, False)
            F = True
        End If

        Q = "ALTER TABLE [tblSales] ADD [FDS] [varchar](20) NULL"
        If cDbConnect.Execute(Q, False) Then
            Q = "UPDATE [tblSales] SET [FDS]='DINE IN'"
            cDbConnect.Execute(Q, False)
            F = True
        End If

        ' FDS is the primary key, so the DINE IN row is inserted once. The backfills above write
        ' the same value so existing orders and sales match it.
        Q = "CREATE TABLE [tblFDS]([FdsId] [int] NULL,[FDS] [nvarchar](20) NOT NULL PRIMARY KEY,[Description] [varchar](100) NULL,[Active] [bit] NULL)"
        cDbConnect.Execute(Q, False)

        Q = "INSERT INTO [tblFDS] ([FdsId],[FDS],[Description],[Active]) VALUES (1,'DINE IN','','True')"
        cDbConnect.Execute(Q, False)
        ' As in the first block, this unconditional flag means a run starting at check_a always
        ' reports "Updated".
        F = True

        Q = "ALTER TABLE [tblSales] ADD [FDS] [varchar](20) NULL"
        If cDbConnect.Execute(Q, False) Then
            Q = "UPDATE [tblSales] SET [FDS]='DINE IN'"
            cDbConnect.Execute(Q, False)
            F = True
        End If

        Q = "ALTER TABLE [tblProduction] ADD [CostCenterId] [int] NULL,[CostCenter] [varchar](50) NULL"
        If cDbConnect.Execute(Q, False) Then
            Q = "UPDATE [tblProduction] SET [CostCenterId]=1,[CostCenter]='MAIN'"
            cDbConnect.Execute(Q, False)
            F = True
        End If

        Q = "ALTER TABLE [tblStockJournal] ADD [CostCenterId] [int] NULL,[CostCenter] [varchar](50) NULL"
        If cDbConnect.Execute(Q, False) Then
            Q = "UPDATE [tblStockJournal] SET [CostCenterId]=1,[CostCenter]='MAIN'"
            cDbConnect.Execute(Q, False)
            F = True
        End If

        Q = "ALTER TABLE [tblStockJournal] ADD [CostCenterId] [int] NULL,[CostCenter] [varchar](50) NULL"
        If cDbConnect.Execute(Q, False) Then
            Q = "UPDATE [tblStockJournal] SET [CostCenterId]=1,[CostCenter]='MAIN'"
            cDbConnect.Execute(Q, False)
            F = True
        End If

        ' Recorded after the second block. No later build number is written, so the check_b steps
        ' run on every upgrade call.
        cDbConnect.Execute("UPDATE [tblVersion] SET [Build] = 2", False)

' From here each step sets F only when its ALTER succeeds, so at build 2 "Updated" appears only if
' a column was actually added.
check_b:
        Q = "ALTER TABLE [tblCompanyMaster] ADD [RegExpiryDate] [datetime] NULL"
        If cDbConnect.Execute(Q, False) Then
            Q = "UPDATE [tblCompanyMaster] SET [RegExpiryDate]='" & FyEndDate & "'"
            cDbConnect.Execute(Q, False)
            F = True
        End If
        Q = "ALTER TABLE [tblCompanyMaster] ADD [Country] [varchar](50) NULL"
        If cDbConnect.Execute(Q, False) Then
            Q = "UPDATE [tblCompanyMaster] SET [Country]='UAE'"
            cDbConnect.Execute(Q, False)
            F = True
        End If
        Q = "ALTER TABLE [tblOrder] ADD [Tab] [bit] NULL"
        If cDbConnect.Execute(Q, False) Then
            Q = "UPDATE [tblOrder] SET [Tab]='False'"
            cDbConnect.Execute(Q, False)
            F = True
        End If
        ' After each insert into tblOrder, fills OrderDate and Date with server time for every row
        ' where they are NULL, not only the inserted rows. Creating the trigger when it already
        ' exists fails at the server, and F is not set either way.
        Dim qTrigger As String = "CREATE TRIGGER KOT ON tblOrder AFTER INSERT AS " & _
        "BEGIN " & _
            "UPDATE [tblOrder] SET [OrderDate] = GETDATE() WHERE [OrderDate] IS NULL " & _
             " UPDATE [tblOrder] SET [Date] = GETDATE() WHERE [Date] IS NULL " & _
        "END"
        cDbConnect.Execute(qTrigger, False)

        ' Msg False lets callers run the upgrade silently, for example on another database passed
        ' as DBName.
        If Msg Then
            If F Then MsgBox("Updated")
        End If
    End Sub
End Module
