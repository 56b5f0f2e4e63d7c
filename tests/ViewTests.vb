''' <summary>
''' Checks the stock view WMSViewHold on the sample company. Each test opens it and works its
''' filters, status list, branch button, print or release button. It then compares the grid's row
''' count and the three totals, read through Totals, with figures worked from the sample documents.
''' The windows the view opens modally (the branch lookup, the report and the release form) are
''' answered by steps queued with Expect before the click.
''' </summary>
Public Class ViewTests
    Inherits FormTest

    ''' <summary>
    ''' Joins the held, released and balance totals through Val, so "27/4/23" reads 27 held, 4
    ''' released and 23 open.
    ''' </summary>
    Private Function Totals(ByVal frm As WMSViewHold) As String
        Return Val(frm.tholdqty.Text) & "/" & Val(frm.treleased.Text) & "/" & Val(frm.tbalance.Text)
    End Function

    <Test>
    Public Sub OpensOnTheBranchWithItsOpenHolds()
        ' Branch 1 holds 1001 (10+5) and 1002 (8+4), 27 in all across four item rows; release 1's
        ' 4 of ITM001 leaves 23.
        Dim frm = Opened(New WMSViewHold)
        Assert.AreEqual("WMS Hold/Release Stock @ Sample Trading Co. (TESTER) Rel. 1.0.0.0", frm.Text)
        Assert.AreEqual("1 - Main Warehouse", frm.cmdSwBranch.Text)
        Assert.AreEqual("HOLD-BALANCE", frm.stockstatus.Text)
        Assert.AreEqual(4, frm.DataGridView1.Rows.Count)
        Assert.AreEqual("S.No.", frm.DataGridView1.Columns(0).HeaderText)
        Assert.AreEqual("27/4/23", Totals(frm))

        ' A linked document opens the view on the linked branch.
        sLinkDoc = "2001" : sLinkBranch = "2"
        frm = Opened(New WMSViewHold)
        Assert.AreEqual("2 - City Store", frm.cmdSwBranch.Text)
        Assert.AreEqual("15/0/15", Totals(frm))
    End Sub

    <Test>
    Public Sub FiltersAndStatusNarrowTheGridAndTotals()
        Dim frm = Opened(New WMSViewHold)
        ' Each filter is set alone and cleared after, so totals never combine filters: 1002 alone
        ' is 8+4=12; INV-501 is document 1001, 15 held with 4 released; Rice matches ITM001's
        ' rows, 10+4=14 less 4.
        For Each box In {Tuple.Create(frm.findvoch, "none", "0/0/0"), Tuple.Create(frm.findvoch, "1002", "12/0/12"), Tuple.Create(frm.findinvno, "501", "15/4/11"),
                            Tuple.Create(frm.FindAcct, "Blue", "12/0/12"), Tuple.Create(frm.finditemcode, "ITM002", "5/0/5"),
                            Tuple.Create(frm.FindItem, "Rice", "14/4/10")}
            box.Item1.Text = box.Item2
            Assert.AreEqual(box.Item3, Totals(frm), box.Item1.Name)
            box.Item1.Text = ""
        Next

        ' Release 2 gives out all of ITM002 on 1001; release 3 is cancelled and counts for nothing.
        Sql("insert into glmast (brancode, vochtype, vochno, vochdate, corrcode, refbrancode, refvochtype, refvochno, refno, iscancel) values " &
            "(1, 'WMSREL', '2', '2026-12-03', 'C001', 1, 'WMSOTW', '1001', 'INV-501', 0), (1, 'WMSREL', '3', '2026-12-03', 'C002', 1, 'WMSOTW', '1002', 'INV-502', 1)")
        Sql("insert into wmstran (brancode, vochtype, vochno, tranno, itemcode, itemdesc, releaseqty, iscancel) values " &
            "(1, 'WMSREL', '2', 1, 'ITM002', 'Sunflower Oil 1L', 5, 0), (1, 'WMSREL', '3', 1, 'ITM003', 'Green Tea 100g', 8, 1)")
        frm.cmdShowReport.PerformClick()
        Assert.AreEqual(3, frm.DataGridView1.Rows.Count)
        ' HOLD-BALANCE drops the fully released ITM002 row of 1001, leaving 22 held, 4 released
        ' and 18 open.
        Assert.AreEqual("22/4/18", Totals(frm))
        ' Mono raises no TextChanged when a drop-down list's choice changes, so Show reloads.
        frm.stockstatus.SelectedItem = "ALL"
        frm.cmdShowReport.PerformClick()
        Assert.AreEqual(4, frm.DataGridView1.Rows.Count)
        ' ALL brings that row back: 27 held, 4+5=9 released, 18 open.
        Assert.AreEqual("27/9/18", Totals(frm))
        frm.stockstatus.SelectedItem = "RELEASED-ONLY"
        frm.cmdShowReport.PerformClick()
        Assert.AreEqual(2, frm.DataGridView1.Rows.Count)
        ' RELEASED-ONLY keeps the two rows of 1001 with releases: 10 and 5 held, 4 and 5 released.
        Assert.AreEqual("15/9/6", Totals(frm))
    End Sub

    <Test>
    Public Sub SwitchBranchShowsTheChosenBranch()
        Dim frm = Opened(New WMSViewHold)
        Dim iCurrent As Integer = -1
        ' The step records where the lookup opened, picks row 1 and sends Enter, so the lookup's
        ' own key handling returns the branch code.
        Expect(Of HelpShowForm)(Sub(h)
                                    iCurrent = h.GridHelp.CurrentRow.Index
                                    h.GridHelp.CurrentCell = h.GridHelp.Rows(1).Cells(0)
                                    SendKeys.Send("{ENTER}")
                                End Sub)
        frm.cmdSwBranch.PerformClick()
        AssertAnswered()
        Assert.AreEqual(0, iCurrent)
        Assert.AreEqual("2 - City Store", frm.cmdSwBranch.Text)
        Assert.AreEqual("2001", frm.DataGridView1.Rows(0).Cells("docno").Value)
        Assert.AreEqual("15/0/15", Totals(frm))

        ' Closing without Enter returns "", so the branch stays 2 even though row 0 was made
        ' current.
        Expect(Of HelpShowForm)(Sub(h)
                                    h.GridHelp.CurrentCell = h.GridHelp.Rows(0).Cells(0)
                                    h.Close()
                                End Sub)
        frm.cmdSwBranch.PerformClick()
        AssertAnswered()
        Assert.AreEqual("2 - City Store", frm.cmdSwBranch.Text)
        Assert.AreEqual("15/0/15", Totals(frm))
    End Sub

    <Test>
    Public Sub PrintHandsTheGridAndTotalsToTheReport()
        Dim frm = Opened(New WMSViewHold)
        Expect(Of ShowHTMLRpt)(Sub(r) r.Close())
        frm.cmdPrnt.PerformClick()
        AssertAnswered()
        Dim sHtml As String = CStr(CallPrivate(frm, "ConvertToHtmlFile"))
        StringAssert.Contains(">1002</td>", sHtml)
        StringAssert.Contains(">Blue Ocean Foods</td>", sHtml)
        StringAssert.Contains(">20-11-2026</td>", sHtml)
        For Each sTotal As String In {frm.tholdqty.Text, frm.treleased.Text, frm.tbalance.Text}
            StringAssert.Contains(">" & sTotal & "</td>", sHtml)
        Next

        frm.findvoch.Text = "none"
        ' With no rows left by the filter, Print is disabled.
        Assert.IsFalse(frm.cmdPrnt.Enabled)
    End Sub

    <Test>
    Public Sub ReleaseStockOpensTheRowsDocumentAndReloadsAfterASave()
        ' Outward document 1002 carries no invoice number.
        Sql("update glmast set refno=null where vochno='1002'")
        Dim frm = Opened(New WMSViewHold)
        ' Row 2 is one of 1002's lines; cell 1 is made current so the release form opens on that
        ' row's document.
        frm.DataGridView1.CurrentCell = frm.DataGridView1.Rows(2).Cells(1)
        Dim sOpened As String = ""
        ' The release form opens modally, so the step releases everything on 1002 and closes it;
        ' the view reloads once the dialog returns.
        Expect(Of WMSRELUpdt)(Sub(r)
                                  sOpened = r.refvochno.Text
                                  r.cmdDelivered.PerformClick()
                                  r.cmdSav.PerformClick()
                                  r.Close()
                              End Sub)
        frm.cmdUpdt.PerformClick()
        AssertAnswered()
        Assert.AreEqual("1002", sOpened)
        Assert.AreEqual(2, frm.DataGridView1.Rows.Count)
        ' Releasing all 12 of 1002 leaves 1001's two rows: 15 held, 4 released, 11 open.
        Assert.AreEqual("15/4/11", Totals(frm))
    End Sub

    <Test>
    Public Sub EnterMovesToTheNextField()
        ' Keys reach ProcessCmdKey only through a modal loop, so each form is shown as a dialog.
        Dim rel As New WMSRELUpdt
        rel.refbrancode.Text = "1" : rel.refvochtype.Text = "WMSOTW" : rel.refvochno.Text = "1001"
        For Each frm As Form In {New WMSViewHold, rel}
            Dim field As Control = If(TypeOf frm Is WMSViewHold, CType(frm, WMSViewHold).findvoch, rel.remarks)
            Dim moved As Control = Nothing
            ' The first step focuses the field and presses Enter; the second runs on a later tick,
            ' after the key has been handled, to see where focus went.
            Expect(Of Form)(Sub(f)
                                field.Focus()
                                SendKeys.Send("{ENTER}")
                            End Sub)
            Expect(Of Form)(Sub(f)
                                moved = f.ActiveControl
                                f.Close()
                            End Sub)
            frm.ShowDialog()
            AssertAnswered()
            Assert.IsNotNull(moved)
            Assert.AreNotSame(field, moved)
        Next
    End Sub
End Class
