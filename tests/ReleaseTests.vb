''' <summary>
''' Tests the release form WMSRELUpdt on outward document 1001 of branch 1, checking both its
''' controls and the glmast and wmstran rows it writes. Each test opens the form through OnOutward,
''' then clicks its buttons or sets grid cells. Answers to its modal boxes are queued before the
''' click that raises them, because the base class's timer consumes them in order. Lines and Value
''' read the saved rows back, and OpenListed loads an earlier release through the form's
''' double-click handling.
''' </summary>
Public Class ReleaseTests
    Inherits FormTest

    ''' <summary>The release form on outward document 1001 of branch 1, as the view opens it.</summary>
    Private Function OnOutward(Optional ByVal sDoc As String = "1001") As WMSRELUpdt
        ' The reference branch, type and number are set before Opened shows the form; the tests
        ' check the loaded document right after Opened returns.
        Dim frm As New WMSRELUpdt
        frm.refbrancode.Text = "1" : frm.refvochtype.Text = "WMSOTW" : frm.refvochno.Text = sDoc
        Return Opened(frm)
    End Function

    Private Function Cell(ByVal frm As WMSRELUpdt, ByVal iRow As Integer, ByVal sColumn As String) As Double
        Return Val(frm.DataGridView1.Rows(iRow).Cells(sColumn).Value)
    End Function

    Private Function Lines(ByVal sVochno As String) As String
        ' Only live lines (iscancel=0) count, joined in tranno order as item=quantity, so release
        ' 12 reads "ITM001=5,ITM002=5"; with no live lines string_agg gives null, which getitem
        ' turns into "".
        Return Value("select string_agg(itemcode || '=' || releaseqty::float8, ',' order by tranno) from wmstran " &
                     "where brancode=1 and vochtype='WMSREL' and vochno='" & sVochno & "' and iscancel=0")
    End Function

    ''' <summary>Opens release sVochno from the list by a double-click on its row.</summary>
    Private Sub OpenListed(ByVal frm As WMSRELUpdt, ByVal sVochno As String)
        For Each row As DataGridViewRow In frm.GridFind.Rows
            If CStr(row.Cells("vochno").Value) = sVochno Then
                ' OnCellDoubleClick is protected, so it is reached by reflection; it raises
                ' CellDoubleClick, and the form's own handler loads the release as a user's
                ' double-click would.
                CallPrivate(frm.GridFind, "OnCellDoubleClick", New DataGridViewCellEventArgs(2, row.Index))
                Return
            End If
        Next
        Assert.Fail("release " & sVochno & " is not listed")
    End Sub

    <Test>
    Public Sub OpensReadyForANewReleaseOfTheOpenBalance()
        ' Document 1001 holds 10 of ITM001 and 5 of ITM002, and release 1 already gave out 4 of
        ' ITM001, so a new release offers balances 6 and 5, total 11, with nothing released yet.
        Dim frm = OnOutward()
        Assert.AreEqual("C001", frm.corrcode.Text)
        Assert.AreEqual("Acme Traders", frm.corrdesc.Text)
        Assert.AreEqual("INV-501", frm.refno.Text)
        Assert.AreEqual(1, frm.GridFind.Rows.Count)
        Assert.AreEqual("1", frm.GridFind.Rows(0).Cells("vochno").Value)
        Assert.AreEqual("**NEW**", frm.vochno.Text)
        Assert.AreEqual(2, frm.DataGridView1.Rows.Count)
        Assert.AreEqual("ITM001", frm.DataGridView1.Rows(0).Cells("itemcode").Value)
        Assert.AreEqual(6, Cell(frm, 0, "holdqty"))
        Assert.AreEqual(5, Cell(frm, 1, "holdqty"))
        Assert.AreEqual(11, Val(frm.tholdqty.Text))
        Assert.AreEqual(0, Val(frm.treleaseqty.Text))
        Assert.IsTrue(frm.cmdSav.Enabled And frm.vochdate.Enabled)
        Assert.IsFalse(frm.cmdNew.Enabled Or frm.DataGridView1.ReadOnly)

        ' With sEdtdateAlow at 0, a second form opened on the same document keeps its date locked.
        sEdtdateAlow = 0
        Assert.IsFalse(OnOutward().vochdate.Enabled)
    End Sub

    <Test>
    Public Sub AllDeliveredAndTypedQuantitiesSetTheTotals()
        Dim frm = OnOutward()
        ' Delivered copies each row's open balance into releaseqty: 6 and 5, total 11.
        frm.cmdDelivered.PerformClick()
        Assert.AreEqual(6, Cell(frm, 0, "releaseqty"))
        Assert.AreEqual(5, Cell(frm, 1, "releaseqty"))
        Assert.AreEqual(11, Val(frm.treleaseqty.Text))

        ' Letters and a second point are refused while typing.
        With frm.DataGridView1
            .CurrentCell = .Rows(0).Cells("releaseqty")
            .BeginEdit(True)
            ' Of x2.5.y the column's key filter refuses x, y and the second point, since the text
            ' already holds one; 2, the first point and 5 go through, leaving 2.5.
            Type(frm, "x2.5.y")
            Assert.AreEqual("2.5", .EditingControl.Text)
            .EndEdit()
        End With
        Assert.AreEqual(2.5, Cell(frm, 0, "releaseqty"))
        Assert.AreEqual(7.5, Val(frm.treleaseqty.Text))
    End Sub

    <Test>
    Public Sub SaveNumbersEachReleaseAndWritesItsLines()
        ' Numbers are compared as numbers: after 9 and a cancelled 10 comes 11, not 10.
        Sql("insert into glmast (brancode, vochtype, vochno, iscancel) values (1, 'WMSREL', '9', 0), (1, 'WMSREL', '10', 1)")
        Dim frm = OnOutward()
        frm.remarks.Text = "Part lot"
        ' More than the balance of 6 is refused.
        frm.DataGridView1.Rows(0).Cells("releaseqty").Value = 7
        ' The answer is queued before the click because the message box is modal, and the click
        ' does not return until the timer has pressed OK.
        Answer("OK")
        frm.cmdSav.PerformClick()
        AssertAnswered()
        Assert.AreEqual({"Release-Qty is more than Balance Hold-Qty"}, Said)
        frm.DataGridView1.Rows(0).Cells("releaseqty").Value = 1
        frm.cmdSav.PerformClick()
        ' ChckGLVno takes the highest numeric WMSREL vochno of branch 1 whatever its iscancel,
        ' here 10, and adds one.
        Assert.AreEqual("11", frm.vochno.Text)
        Assert.AreEqual("ITM001=1", Lines("11"))
        ' The header copies the reference document, its invoice number and party, takes today as
        ' the release date and records the user as entruser.
        Assert.AreEqual("1|WMSOTW|1001|INV-501|C001|Part lot|" & Format(Now, "yyyy-MM-dd") & "|TESTER",
                        Value("select concat_ws('|', refbrancode, refvochtype, refvochno, refno, corrcode, remarks, vochdate, entruser) from glmast where vochtype='WMSREL' and vochno='11'"))
        Assert.IsTrue(MWMSRel_update)
        Assert.IsTrue(frm.cmdEdt.Enabled And frm.DataGridView1.ReadOnly)
        Assert.AreEqual(2, frm.GridFind.Rows.Count)

        frm.cmdNew.PerformClick()
        ' With 1 more of ITM001 out, the balances are 10-4-1=5 and 5, which Delivered copies in
        ' full as release 12.
        frm.cmdDelivered.PerformClick()
        frm.cmdSav.PerformClick()
        Assert.AreEqual("12", frm.vochno.Text)
        Assert.AreEqual("ITM001=5,ITM002=5", Lines("12"))

        ' Nothing is left to release, so the next one has no rows and is refused.
        frm.cmdNew.PerformClick()
        Answer("OK")
        frm.cmdSav.PerformClick()
        AssertAnswered()
        Assert.AreEqual("No Child Transactions exist, save will not process further", Said.Last)
        Assert.AreEqual("5", Value("select count(*) from glmast where vochtype='WMSREL'"))
    End Sub

    <Test>
    Public Sub SaveRefusesADateInThePostedPeriod()
        Dim frm = OnOutward()
        frm.cmdDelivered.PerformClick()
        ' ChckPerd passes only dates after adsetup.postdate 2026-06-30, so the postdate itself is
        ' refused.
        frm.vochdate.Value = New Date(2026, 6, 30)
        Answer("OK")
        frm.cmdSav.PerformClick()
        AssertAnswered()
        Assert.AreEqual({"Invalid Date"}, Said)
        ' Only release 1 and its single line exist, so the refused save left no header or line
        ' behind.
        Assert.AreEqual("1|1", Value("select concat_ws('|', count(distinct m.vochno), count(t.*)) from glmast m left join wmstran t using (brancode, vochtype, vochno) where m.vochtype='WMSREL'"))

        frm.vochdate.Value = New Date(2026, 7, 1)
        frm.cmdSav.PerformClick()
        Assert.AreEqual("2", frm.vochno.Text)
        Assert.AreEqual("2026-07-01", Value("select vochdate::text from glmast where vochtype='WMSREL' and vochno='2'"))
    End Sub

    <Test>
    Public Sub OpensAnEarlierReleaseFromTheList()
        Dim frm = OnOutward()
        OpenListed(frm, "1")
        Assert.AreEqual("1", frm.vochno.Text)
        Assert.AreEqual(New Date(2026, 12, 2), frm.vochdate.Value.Date)
        Assert.AreEqual("First lot", frm.remarks.Text)
        Assert.AreEqual(1, frm.DataGridView1.Rows.Count)
        ' An opened release shows its line's document quantity 10 as holdqty, not the open balance
        ' of 6 that a new release offers.
        Assert.AreEqual(10, Cell(frm, 0, "holdqty"))
        Assert.AreEqual(4, Cell(frm, 0, "releaseqty"))
        Assert.IsTrue(frm.cmdEdt.Enabled And frm.cmdDel.Enabled And frm.DataGridView1.ReadOnly)
        Assert.IsFalse(frm.cmdSav.Enabled)

        ' Without the edit and delete rights both stay off.
        sAccess = "1001"
        ' "1001" clears positions 2 and 3, edit and delete, while add and print stay granted.
        frm = OnOutward()
        OpenListed(frm, "1")
        Assert.IsFalse(frm.cmdEdt.Enabled Or frm.cmdDel.Enabled)
    End Sub

    <Test>
    Public Sub EditRewritesTheLinesAndDropsAZeroQuantity()
        Sql("insert into wmstran (brancode, vochtype, vochno, tranno, locacode, itemcode, itemdesc, holdqty, releaseqty, iscancel) values (1, 'WMSREL', '1', 2, 1, 'ITM002', 'Sunflower Oil 1L', 5, 2, 0)")
        Dim frm = OnOutward()
        OpenListed(frm, "1")
        frm.cmdEdt.PerformClick()
        frm.DataGridView1.Rows(0).Cells("releaseqty").Value = 3
        frm.DataGridView1.Rows(1).Cells("releaseqty").Value = 0
        frm.cmdSav.PerformClick()
        Assert.AreEqual("1", frm.vochno.Text)
        Assert.AreEqual("ITM001=3", Lines("1"))
        ' This count takes in every WMSREL line, cancelled or not, and shows the old lines are
        ' replaced rather than kept as cancelled copies.
        Assert.AreEqual("1", Value("select count(*) from wmstran where vochtype='WMSREL'"))
        Assert.AreEqual("1|TESTER", Value("select concat_ws('|', count(*), max(updtuser)) from glmast where vochtype='WMSREL'"))
        Assert.AreEqual(1, frm.DataGridView1.Rows.Count)
    End Sub

    <Test>
    Public Sub UndoDropsUnsavedChanges()
        Dim frm = OnOutward()
        OpenListed(frm, "1")
        frm.cmdEdt.PerformClick()
        frm.DataGridView1.Rows(0).Cells("releaseqty").Value = 9
        frm.cmdRev.PerformClick()
        Assert.AreEqual(4, Cell(frm, 0, "releaseqty"))
        Assert.AreEqual(4, Val(frm.treleaseqty.Text))
        Assert.IsFalse(frm.cmdSav.Enabled)
        Assert.AreEqual("ITM001=4", Lines("1"))
    End Sub

    <Test>
    Public Sub DeleteCancelsTheReleaseOutsideThePostedPeriod()
        ' Release 5 is dated 2026-06-01, inside the posted period ending 2026-06-30, and gives out
        ' 1 of ITM002.
        Sql("insert into glmast (brancode, vochtype, vochno, vochdate, refbrancode, refvochtype, refvochno, iscancel) values (1, 'WMSREL', '5', '2026-06-01', 1, 'WMSOTW', '1001', 0)")
        Sql("insert into wmstran (brancode, vochtype, vochno, tranno, itemcode, itemdesc, releaseqty, iscancel) values (1, 'WMSREL', '5', 1, 'ITM002', 'Sunflower Oil 1L', 1, 0)")
        Dim frm = OnOutward()
        OpenListed(frm, "5")
        Answer("OK")
        frm.cmdDel.PerformClick()
        AssertAnswered()
        Assert.AreEqual("0", Value("select iscancel from glmast where vochtype='WMSREL' and vochno='5'"))

        OpenListed(frm, "1")
        ' The click raises two boxes in order, the confirmation and then the success message, so
        ' both answers are queued in that order.
        Answer("Yes")
        Answer("OK")
        frm.cmdDel.PerformClick()
        AssertAnswered()
        Assert.AreEqual({"Cannot delete transactions in Posted Period", "Are You Sure, Cancel this document ?", "Document Deletion/Cancelled Seccessfully!"}, Said)
        ' The header and its line are both flagged cancelled and cancuser is stamped; the rows
        ' themselves remain.
        Assert.AreEqual("1|TESTER|1", Value("select concat_ws('|', m.iscancel, m.cancuser, t.iscancel) from glmast m join wmstran t using (brancode, vochtype, vochno) where m.vochtype='WMSREL' and m.vochno='1'"))
        Assert.IsTrue(MWMSRel_update)
        ' Release 1, now cancelled, has left the list, which keeps only release 5.
        Assert.AreEqual(1, frm.GridFind.Rows.Count)
        Assert.AreEqual(10, Cell(frm, 0, "holdqty"))
    End Sub

    <Test>
    Public Sub PrintHandsTheReleaseNoteToTheReport()
        ' A part release: 2 of the 6 bags and 3 of the 5 bottles still held.
        Dim frm = OnOutward()
        frm.DataGridView1.Rows(0).Cells("releaseqty").Value = 2
        frm.DataGridView1.Rows(1).Cells("releaseqty").Value = 3
        frm.cmdSav.PerformClick()
        ' The report window is modal, so its closing is queued before Print is clicked.
        Expect(Of ShowHTMLRpt)(Sub(r) r.Close())
        frm.cmdPrnt.PerformClick()
        AssertAnswered()
        ' Mono's WebBrowser keeps no text, so the note is rebuilt from the query that Print ran.
        Dim sHtml As String = CStr(CallPrivate(frm, "ConvertToHtmlFile", getdata(dsnCompType, dsnCompStr, CStr(ReadPrivate(frm, "mQuery")))))
        StringAssert.Contains("WMSREL - 2", sHtml)
        StringAssert.Contains("C001 Acme Traders", sHtml)
        StringAssert.Contains(">ITM001</td><td align='left' valign='top' style='border: solid 1px blue;'>Basmati Rice 5kg</td><td align='left' valign='top' style='border: solid 1px blue;'>BAG</td><td align='right' valign='top' style='border: solid 1px blue;'>2</td>", sHtml)
        StringAssert.Contains(">Sunflower Oil 1L<", sHtml)
        ' The total under the quantity column adds up the released lines, not the quantities held.
        StringAssert.Contains("solid 1px black;'>5</td>", sHtml)
        StringAssert.DoesNotContain("solid 1px black;'>" & frm.tholdqty.Text & "</td>", sHtml)

        ' A release not saved yet has nothing to print.
        frm.cmdNew.PerformClick()
        ' After New the release is unsaved, so Print finds no rows for it and shows only this
        ' message.
        Answer("OK")
        frm.cmdPrnt.PerformClick()
        AssertAnswered()
        Assert.AreEqual({"Data not exist for selected criteria"}, Said)
    End Sub
End Class
