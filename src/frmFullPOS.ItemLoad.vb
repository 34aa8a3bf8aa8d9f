' Fills the sale grid (grd), or the kitchen-order grid (grdKOT) when isKOT is set, with items
' picked by ID, item code, batch code or third-party entry, and works out each row's amounts.
' ItemCodeLoad, BatchSearchLoad and ThirdParty each turn their key into an item ID and pass it to
' ItemLoad. ItemLoad either adds one to the quantity of a row that already holds the item, or
' fills the blank last row and appends a new blank row. It then calls Calculation for the touched
' row, which computes gross, discount, tax and net and ends by calling Summation. Price lists
' change the rate cell before that calculation, and the discount helpers convert between percent
' and amount on a row.
Imports BarcodeLib
Imports System.Drawing.Printing

Partial Public Class frmFullPOS
    Inherits System.Windows.Forms.Form

#Region "GridColumns"

#End Region

#Region "Load Procedures"

    ''' <summary>
    ''' Grid rows run from 1 to Rows-1, and the last row is kept blank for entry, so the search for
    ''' an existing line scans only rows 1 to Rows-2. Scanning the same item three times gives one
    ''' row with quantity 3, not three rows.
    ''' </summary>
    Sub ItemLoad(ByVal ItemID As Integer)
        Try
            ' In KOT mode column 1 holds the item ID, column 4 the quantity and column 5 the rate,
            ' and only code, name, rate and category are read.
            If isKOT Then
                Dim KDTmp As DataTable
                Dim KCmpFlag As Boolean
                Dim KIndex As Integer

                Dim KQrystr As String = "SELECT [ItemCode],[ItemName],[SRate],[CategoryID] FROM [tblItemMaster] WHERE [ItemID]=" & ItemID

                KDTmp = obj.GetDataTable(KQrystr)

                For Each KDr As DataRow In KDTmp.Rows
                    KCmpFlag = False

                    For i As Integer = 1 To grdKOT.Rows - 2
                        If Val(grdKOT.Cell(i, 1).Text) = ItemID Then
                            KCmpFlag = True
                            KIndex = i
                            Exit For
                        End If
                    Next

                    If KCmpFlag Then
                        ' Val reads an empty or non-numeric cell as 0, so a blank quantity becomes
                        ' 1.
                        grdKOT.Cell(KIndex, 4).Text = Val(grdKOT.Cell(KIndex, 4).Text) + 1
                        Calculation(KIndex)
                    Else
                        grdKOT.Cell(grdKOT.Rows - 1, 1).Text = ItemID.ToString
                        grdKOT.Cell(grdKOT.Rows - 1, 2).Text = KDr("ItemCode").ToString
                        grdKOT.Cell(grdKOT.Rows - 1, 3).Text = KDr("ItemName").ToString
                        grdKOT.Cell(grdKOT.Rows - 1, 5).Text = KDr("SRate").ToString
                        grdKOT.Cell(grdKOT.Rows - 1, 4).Text = "1"
                        grdKOT.Cell(grdKOT.Rows - 1, 4).SetFocus()
                        grdKOT.Cell(grdKOT.Rows - 1, 9).Text = KDr("CategoryID").ToString

                        ' DoEvents lets pending window messages, such as those from SetFocus, run
                        ' before ActiveCell is read below.
                        Application.DoEvents()

                        ' A new blank row is appended only while the active cell is still on the
                        ' row just filled, and that row then sits at Rows-2, which is the row
                        ' recalculated next.
                        If grdKOT.ActiveCell.Row = grdKOT.Rows - 1 Then
                            grdKOT.Rows += 1
                        End If

                        Calculation(grdKOT.Rows - 2)
                        ' Stock on hand is the item's total QtyIN minus QtyOut over its stock
                        ' history, and it is refreshed only when a new line is added, not when a
                        ' quantity is raised.
                        lblSOH.Text = obj.QOH("SELECT SUM([QtyIN]- [QtyOut]) AS Balance FROM [tblStockHistory] WHERE [ItemId]=" & ItemID)
                    End If

                    ' The code box is cleared and refocused after each matched row, whether the
                    ' item was new or repeated.
                    txtItemCode.Text = ""
                    txtItemCode.Focus()
                Next
            Else

                Dim DTmp As DataTable
                Dim CmpFlag As Boolean
                Dim Index As Integer

                Dim Qrystr As String = "SELECT [ItemCode],[ItemName],[MRP],[SRate],[SIncl],[PRate],[CRate],[VAT],[BatchCode],[BarCodeType],[Description] FROM [tblItemMaster] WHERE [ItemID]=" & ItemID

                DTmp = obj.GetDataTable(Qrystr)
                For Each Dr As DataRow In DTmp.Rows
                    CmpFlag = False

                    ' In sale mode column 3 holds the item ID and column 7 the quantity.
                    For i As Integer = 1 To grd.Rows - 2
                        If Val(grd.Cell(i, 3).Text) = ItemID Then
                            CmpFlag = True
                            Index = i
                            Exit For
                        End If
                    Next


                    If CmpFlag Then
                        grd.Cell(Index, 7).Text = Val(grd.Cell(Index, 7).Text) + 1
                        Calculation(Index)
                    Else
                        grd.Cell(grd.Rows - 1, 3).Text = ItemID.ToString
                        grd.Cell(grd.Rows - 1, 4).Text = Dr("ItemCode").ToString
                        grd.Cell(grd.Rows - 1, 5).Text = Dr("ItemName").ToString
                        grd.Cell(grd.Rows - 1, 6).Text = Dr("MRP").ToString
                        grd.Cell(grd.Rows - 1, 9).Text = Dr("PRate").ToString
                        grd.Cell(grd.Rows - 1, Rat).Text = Dr("SRate").ToString
                        grd.Cell(grd.Rows - 1, CRat).Text = Dr("CRate").ToString
                        grd.Cell(grd.Rows - 1, taxInc).Text = Dr("SIncl").ToString
                        grd.Cell(grd.Rows - 1, Des).Text = Dr("Description").ToString

                        If BarCode Then
                            grd.Cell(grd.Rows - 1, BCT).Text = Dr("BarCodeType").ToString
                            grd.Cell(grd.Rows - 1, 2).Text = Dr("BatchCode").ToString
                        End If

                        ' Tax percent defaults to 0 and takes the item's VAT value only when
                        ' TaxType is GST, so in any other mode Calculation sees no tax on the
                        ' line.
                        grd.Cell(grd.Rows - 1, TPer).Text = 0
                        If TaxType = "GST" Then
                            grd.Cell(grd.Rows - 1, TPer).Text = Dr("VAT").ToString
                        End If
                        grd.Cell(grd.Rows - 1, 7).Text = "1"

                        grd.Cell(grd.Rows - 1, 7).SetFocus()
                        ' i keeps the filled row's index before a new blank row may be appended,
                        ' so the pole display below still reads this row.
                        Dim i As Integer = grd.Rows - 1
                        Application.DoEvents()
                        ' The price list runs after the base rates are written, because its
                        ' non-fixed branches start from SRate or from the purchase rate in column
                        ' 9.
                        If GPriceList Then PriceListLoad(grd.Rows - 1, ItemID)

                        If grd.ActiveCell.Row = grd.Rows - 1 Then
                            grd.Rows += 1
                        End If

                        Calculation(grd.Rows - 2)
                        lblSOH.Text = obj.QOH("SELECT SUM([QtyIN]- [QtyOut]) AS Balance FROM [tblStockHistory] WHERE [ItemId]=" & ItemID)

                        If GPoleDisplay Then
                            ' The pole text is built to exactly 40 characters. The item name is
                            ' padded and cut to 20, then column 11, the currency text and the bill
                            ' total are padded and cut to 20 more, so a name of Tea is followed by
                            ' 17 spaces before the amount part.
                            Dim pitem As String = grd.Cell(i, 5).Text & "                     "
                            pitem = pitem.Substring(0, 20)
                            pitem = pitem & Val(grd.Cell(i, 11).Text).ToString & " " & GRupees & " " & "Total " & Val(lblTotal.Text).ToString & "                         "
                            pitem = pitem.Substring(0, 40)
                            PoleDisplay(pitem)
                            Application.DoEvents()
                        End If
                    End If

                    If BarCode Then
                        txtBatchCode.Text = ""
                        txtBatchCode.Focus()
                    Else
                        txtItemCode.Text = ""
                        ' When GSetFocustoQty is set, focus stays on the quantity cell set above
                        ' instead of returning to the code box.
                        If GSetFocustoQty = False Then
                            txtItemCode.Focus()
                        End If
                    End If
                Next
            End If

        Catch ex As Exception
            ' Cells already written before an error stay as they are, and the message is only
            ' shown.
            MsgBox(ex.Message, MsgBoxStyle.Exclamation)
        End Try
    End Sub

    Sub ItemCodeLoad(ByVal ItemCode As String)
        Try
            Dim ItemID As Integer = 0
            ' Apostrophes are doubled to keep the code inside the SQL literal. If no row matches,
            ' ItemID stays 0 and ItemLoad is still called with 0. If several rows match, the last
            ' one read wins.
            Dim Qrystr As String = "SELECT [ItemID] FROM [tblItemMaster] WHERE [ItemCode]='" & Replace(ItemCode, "'", "''") & "'"
            Dim DTmp As DataTable = obj.GetDataTable(Qrystr)
            For Each Dr As DataRow In DTmp.Rows
                ItemID = Dr("ItemID").ToString
            Next
            ItemLoad(ItemID)
        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.Exclamation)
        End Try
    End Sub

    Public Sub BatchSearchLoad(ByVal BatchCode As String)
        ' There is no Try block here, so an error from GetID reaches the caller, while ItemLoad's
        ' own handler covers the loading part.
        ItemLoad(obj.GetID("SELECT [ItemID] FROM [tblBatch] WHERE [BatchCode]='" & Replace(BatchCode, "'", "''") & "'"))
    End Sub

    ''' <summary>
    ''' Lists the table's open KOTs (neither processed nor cancelled) in clbKOT, to be billed.
    ''' </summary>
    Public Sub KOTLoad()
        ' The list is cleared before the table check, so it stays empty when no table is selected.
        clbKOT.Items.Clear()
        If cboTable.SelectedItem Is Nothing Then Exit Sub
        FillItemData(clbKOT, "SELECT [OrderId],[OrderNo] FROM [tblOrder] WHERE [Processed]='False' AND [Cancelled]='False' AND [TableId]=" & CType(cboTable.SelectedItem, ValueDescriptionPair).Value & " ORDER BY [OrderId]")
    End Sub

    ''' <summary>
    ''' Changes only the rate cell of the given row and does not recalculate it, because ItemLoad
    ''' calls Calculation afterwards.
    ''' </summary>
    Sub PriceListLoad(ByVal index As Integer, ByVal ItemID As Integer)
        Dim Qry As String = ""

        ' With <NONE> selected no list applies and the rate is left untouched.
        If cboPriceList.Text <> "<NONE>" Then
            Dim FixedRate As Boolean
            Dim BaseType As String = ""
            Dim PriceList As Double

            Qry = "SELECT [PriceList],[FixedRate],[RatePercent],[RatePer],[Base]" &
                    "  FROM [tblPriceList] WHERE [PriceListId]=" & CType(cboPriceList.SelectedItem, ValueDescriptionPair).Value

            Dim DTmp As DataTable = obj.GetDataTable(Qry)
            ' If several rows come back, the settings of the last one apply.
            For Each Dr As DataRow In DTmp.Rows
                FixedRate = Dr("FixedRate")
                BaseType = Dr("Base").ToString
                PriceList = Dr("RatePer").ToString
            Next

            ' Only a nonzero detail rate replaces the rate, so an item missing from the list, or
            ' listed at 0, keeps the rate already in the cell.
            If FixedRate Then
                Qry = "SELECT [Rate] FROM [tblPriceListDetail] WHERE [PriceListID]=" & CType(cboPriceList.SelectedItem, ValueDescriptionPair).Value & _
                    " AND [ItemId]=" & ItemID

                DTmp = obj.GetDataTable(Qry)
                For Each Dr As DataRow In DTmp.Rows
                    If Val(Dr("Rate")) <> 0 Then
                        grd.Cell(index, Rat).Text = Dr("Rate").ToString
                    End If
                Next
            Else
                ' The rate is reset to the master SRate, rounded to GPriceRound places, so the
                ' markup is applied to the master price and not to a rate changed earlier.
                Dim DTmp2 As DataTable = obj.GetDataTable("Select [SRate] FROM [tblItemMaster] WHERE [ItemID]=" & ItemID)
                For Each Dr2 As DataRow In DTmp2.Rows
                    grd.Cell(index, Rat).Text = Math.Round(Val(Dr2("SRate")), GPriceRound).ToString
                Next

                ' RatePer is a percent added to the base. With SRate 200 and RatePer 10 the rate
                ' becomes 220. Otherwise the purchase rate in column 9 is the base, so 150 with 20
                ' gives 180. A negative RatePer lowers the rate, and the result is not rounded.
                If BaseType = "Based on S.Rate" Then
                    grd.Cell(index, Rat).Text = Val(grd.Cell(index, Rat).Text) + (Val(grd.Cell(index, Rat).Text) * (PriceList / 100))
                Else
                    grd.Cell(index, Rat).Text = Val(grd.Cell(index, 9).Text) + (Val(grd.Cell(index, 9).Text) * (PriceList / 100))
                End If
            End If
        End If
    End Sub

    ''' <summary>
    ''' Follows the same flow as PriceListLoad, but the S.Rate base comes from the batch named in
    ''' column 2, and the row is recalculated at the end.
    ''' </summary>
    Sub PriceListBatchLoad(ByVal index As Integer, ByVal ItemID As Integer)
        Dim Qry As String = ""

        If cboPriceList.Text <> "<NONE>" Then
            Dim FixedRate As Boolean
            Dim BaseType As String = ""
            Dim PriceList As Double

            Qry = "SELECT [PriceList],[FixedRate],[RatePercent],[RatePer],[Base]" &
                    "  FROM [tblPriceList] WHERE [PriceListId]=" & CType(cboPriceList.SelectedItem, ValueDescriptionPair).Value

            Dim DTmp As DataTable = obj.GetDataTable(Qry)
            For Each Dr As DataRow In DTmp.Rows
                FixedRate = Dr("FixedRate")
                BaseType = Dr("Base").ToString
                PriceList = Dr("RatePer").ToString
            Next

            If FixedRate Then
                Qry = "SELECT [Rate] FROM [tblPriceListDetail] WHERE [PriceListID]=" & CType(cboPriceList.SelectedItem, ValueDescriptionPair).Value & _
                    " AND [ItemId]=" & ItemID

                DTmp = obj.GetDataTable(Qry)
                For Each Dr As DataRow In DTmp.Rows
                    If Val(Dr("Rate")) <> 0 Then
                        grd.Cell(index, Rat).Text = Dr("Rate").ToString
                    End If
                Next
            Else
                If BaseType = "Based on S.Rate" Then
                    ' There is no reset from the item master here. The batch SRate overwrites the
                    ' rate, and if no batch matches, the rate already in the cell is the one
                    ' marked up.
                    DTmp = obj.GetDataTable("SELECT [SRate] FROM [tblBatch] WHERE [BatchCode]='" & Replace(grd.Cell(index, 2).Text, "'", "''") & "'")
                    For Each Dr As DataRow In DTmp.Rows
                        grd.Cell(index, Rat).Text = Dr("SRate").ToString
                    Next
                    grd.Cell(index, Rat).Text = Val(grd.Cell(index, Rat).Text) + (Val(grd.Cell(index, Rat).Text) * (PriceList / 100))
                Else
                    grd.Cell(index, Rat).Text = Val(grd.Cell(index, 9).Text) + (Val(grd.Cell(index, 9).Text) * (PriceList / 100))
                End If
            End If
            Calculation(index)
        End If
    End Sub

    ''' <summary>
    ''' Adds the code to column 4's combo list with its looked-up ID, shows it in the active row,
    ''' then loads the item as a normal scan, using whatever ID GetID returned.
    ''' </summary>
    Sub ThirdParty(ByVal DisplayMember As String)
        Try
            Dim ItemID As Integer = obj.GetID("SELECT [ItemID] FROM [tblItemMaster] WHERE [ItemCode]='" & Replace(DisplayMember, "'", "''") & "'")
            grd.ComboBox(4).Items.Add(New ValueDescriptionPair(ItemID, DisplayMember))
            grd.Cell(grd.ActiveCell.Row, 4).Text = DisplayMember
            ItemLoad(ItemID)
        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.Exclamation)
        End Try
    End Sub

#End Region

#Region "Calculation Procedures"

    Sub Calculation(ByVal e As Integer)
        If isKOT Then

            ' Only item rows are computed, so row 0 and the blank last row are skipped. The line
            ' amount is quantity times rate: 3 at 40.00 gives 120.00.
            If e > 0 And e < grdKOT.Rows - 1 Then
                grdKOT.Cell(e, 6).Text = Math.Round(Val(grdKOT.Cell(e, 4).Text) * Val(grdKOT.Cell(e, 5).Text), GCurrencyRound).ToString(FixCFormat)
                Summation()
            End If

        Else

            ' Unlike the KOT branch, there is no row-bound check here. Gross is quantity times
            ' rate.
            grd.Cell(e, groAmt).Text = Math.Round(Val(grd.Cell(e, 7).Text) * Val(grd.Cell(e, Rat).Text), GCurrencyRound).ToString(FixCFormat)

            ' Here the rate already includes tax, so tax is taken back out of the amount after
            ' discount. An amount of 118 at 18% gives tax 118*18/118 = 18 and a taxable value of
            ' 100 in column 16.
            If grd.Cell(e, taxInc).Text = "True" Then
                Dim Tax As Double = Val(grd.Cell(e, TPer).Text)

                grd.Cell(e, Amt).Text = Math.Round(Val(grd.Cell(e, groAmt).Text) - Val(grd.Cell(e, DisAmt).Text), GCurrencyRound).ToString(FixCFormat)

                grd.Cell(e, TaxAmt).Text = Math.Round(Val(grd.Cell(e, Amt).Text) * Tax / (100 + Tax), GCurrencyRound).ToString(FixCFormat)
                grd.Cell(e, 16).Text = Math.Round(Val(grd.Cell(e, Amt).Text) - Val(grd.Cell(e, TaxAmt).Text), GCurrencyRound).ToString(FixCFormat)

                ' The non-taxable column gets the taxable value only on zero-tax lines, and 0 on
                ' all others.
                If Tax = 0 Then
                    grd.Cell(e, Ntxbl).Text = Math.Round(Val(grd.Cell(e, 16).Text), GCurrencyRound).ToString(FixCFormat)
                Else
                    grd.Cell(e, Ntxbl).Text = 0
                End If
            End If

            ' Here tax is added on top: an amount of 100 at 18% gives tax 18, taxable 100 and net
            ' 118. A taxInc text other than True or False skips both branches and leaves Amt,
            ' TaxAmt and column 16 as they were.
            If grd.Cell(e, taxInc).Text = "False" Then
                Dim Tax As Double = Val(grd.Cell(e, TPer).Text)

                grd.Cell(e, Amt).Text = Math.Round(Val(grd.Cell(e, groAmt).Text) - Val(grd.Cell(e, DisAmt).Text), GCurrencyRound).ToString(FixCFormat)

                grd.Cell(e, TaxAmt).Text = Math.Round(Val(grd.Cell(e, Amt).Text) * Tax / 100, GCurrencyRound).ToString(FixCFormat)
                grd.Cell(e, 16).Text = Math.Round(Val(grd.Cell(e, Amt).Text), GCurrencyRound).ToString(FixCFormat)

                If Tax = 0 Then
                    grd.Cell(e, Ntxbl).Text = Math.Round(Val(grd.Cell(e, 16).Text), GCurrencyRound).ToString(FixCFormat)
                Else
                    grd.Cell(e, Ntxbl).Text = 0
                End If
            End If

            ' Net is the taxable value plus tax, so both branches give 118 in the examples above.
            ' This rounding goes away from zero, while the other Math.Round calls use the default
            ' round-half-to-even.
            grd.Cell(e, NetAmt).Text = Math.Round(Val(grd.Cell(e, 16).Text) + Val(grd.Cell(e, TaxAmt).Text), GCurrencyRound, MidpointRounding.AwayFromZero).ToString(FixCFormat)

            Summation()
        End If
    End Sub

    ''' <summary>
    ''' The discount amount is gross times percent, so 10 on 250.00 gives 25.00. It is formatted
    ''' with two decimals rather than FixCFormat, and then the row is recalculated.
    ''' </summary>
    Sub CalculateDisPer(ByVal e As Integer)
        grd.Cell(e, DisAmt).Text = Math.Round(Val(grd.Cell(e, groAmt).Text) * (Val(grd.Cell(e, DisPer).Text) / 100), GCurrencyRound).ToString("0.00")
        Calculation(e)
    End Sub

    Sub CalculateRevDis(ByVal e As Integer)
        ' Derives the percent back from the amount: 25 on a gross of 250 gives 10.00. A gross of 0
        ' gives a percent of 0.00. The row is not recalculated here.
        If Val(grd.Cell(e, groAmt).Text) <> 0 Then
            grd.Cell(e, DisPer).Text = Math.Round(Val(grd.Cell(e, DisAmt).Text) * 100 / Val(grd.Cell(e, groAmt).Text), GCurrencyRound).ToString("0.00")
        Else
            grd.Cell(e, DisPer).Text = "0.00"
        End If
    End Sub

#End Region

End Class
