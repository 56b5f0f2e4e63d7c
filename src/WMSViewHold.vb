' Shows hold documents and the releases made against them for one branch, with the held, released
' and outstanding quantity of each item, and lets the user open a release dialog or print the grid
' as HTML. Load fixes the branch and the HOLD-BALANCE status, and then ShowReport builds the SQL
' from the branch, the status and five search boxes, binds the grid and fills the three total
' boxes. Changing a search box, the status or the branch reruns ShowReport. Printing reads the
' bound grid and the total boxes, so it reflects the last ShowReport. A successful release dialog
' sets a shared flag that triggers a refresh.
Imports System.Text

Public Class WMSViewHold
    Dim ActiInit As VariantType
    Dim CurRec As VariantType
    Dim AddMode As VariantType
    Dim misErrors As VariantType
    Dim mQuery As String
    Dim mErrMessage As String
    Dim AlowAdd As Boolean
    Dim AlowEdt As Boolean
    Dim AlowDel As Boolean
    Dim AlowPrnt As Boolean
    ''' <summary>
    ''' Result of the last ShowReport. The grid binds to its default view, and the three totals are
    ''' computed from it.
    ''' </summary>
    Dim dtTable As DataTable
    Dim sTranList As String
    Dim AlowExport As Boolean
    Dim AlowEmail As Boolean
    Dim sLocaList As String = ""

    ''' <summary>
    ''' Turns Enter into Tab for text boxes, combo boxes and date pickers, so Enter moves focus to
    ''' the next control. Any other control, and any other key, gets the default handling.
    ''' </summary>
    Protected Overrides Function ProcessCmdKey(ByRef msg As System.Windows.Forms.Message, ByVal keyData As System.Windows.Forms.Keys) As Boolean
        ' The key comes from the message's WParam, which holds the bare key code without modifier
        ' bits, so Shift+Enter or Ctrl+Enter also match Keys.Enter here.
        Dim KeyCode As Keys = msg.WParam.ToInt32
        Select Case KeyCode
            Case Keys.Enter
                ' Matches on the exact runtime class name, so a control derived from TextBox,
                ' ComboBox or DateTimePicker under another class name falls to the default branch.
                Dim ctr1 As String = Me.ActiveControl.GetType.Name.Trim.ToUpper
                Select Case ctr1
                    Case "TextBox".ToUpper
                        SendKeys.Send("{tab}")
                        Return True
                    Case "ComboBox".ToUpper
                        SendKeys.Send("{tab}")
                        Return True
                    Case "DateTimePicker".ToUpper
                        SendKeys.Send("{tab}")
                        Return True
                    Case Else
                        Return MyBase.ProcessCmdKey(msg, keyData)
                End Select
            Case Else
                Return MyBase.ProcessCmdKey(msg, keyData)
        End Select
    End Function

    Private Sub WMSViewHold_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Dim compo As Object, compocls, compver As String
        Dim tbbranch As DataTable, tbbranch2 As DataTable
        Dim I As Integer, branname As String

        compver = ""
        ' The version shown is that of a DLL named after this assembly in sComponentPath. If that
        ' file is absent, the caption ends with an empty release.
        compocls = Me.GetType.Assembly.GetName().Name : compocls = compocls + ".dll"
        If System.IO.File.Exists(sComponentPath & "\" & compocls) Then
            compo = System.Diagnostics.FileVersionInfo.GetVersionInfo(sComponentPath & "\" & compocls)
            compver = compo.FileVersion.ToString
        End If

        Me.Text = sMenudesc & " @ " & sCompName & " (" & (sUserId) & ")" & " Rel. " & compver

        ' Each of the first four characters of sAccess grants one right when it is "1", in the
        ' order add, edit, delete, print. A shorter string leaves the later flags False, because
        ' Mid past the end returns an empty string.
        AlowAdd = Mid(sAccess, 1, 1) = "1" : AlowEdt = Mid(sAccess, 2, 1) = "1" : AlowDel = Mid(sAccess, 3, 1) = "1" : AlowPrnt = Mid(sAccess, 4, 1) = "1"
        ActiInit = VariantType.Empty

        brancode.Text = sBranCode
        Me.KeyPreview = True : Me.cmdSwBranch.Visible = True

        CurRec = VariantType.Empty : AddMode = VariantType.Empty

        ' A non-blank sLinkDoc means the form was opened for a linked document, so that document's
        ' branch replaces the user's own branch.
        If Len(Trim(sLinkDoc)) <> 0 Then
            brancode.Text = sLinkBranch
            ' Val drops leading zeros and any text after the number, so a code of "007" is
            ' labelled 7. With no branch row, or a null description, the button reads "7 - ".
            I = Val(brancode.Text) : branname = ""
            tbbranch = GetADBranches(brancode.Text)
            If tbbranch.Rows.Count > 0 Then
                If IsDBNull(tbbranch.Rows(0).Item("brandesc")) Then
                Else
                    branname = Trim(tbbranch.Rows(0).Item("brandesc"))
                End If
            End If
            cmdSwBranch.Text = I & " - " & branname
        Else
            I = Val(brancode.Text) : branname = ""
            tbbranch2 = GetADBranches(brancode.Text)
            If tbbranch2.Rows.Count > 0 Then
                If IsDBNull(tbbranch2.Rows(0).Item("brandesc")) Then
                Else
                    branname = Trim(tbbranch2.Rows(0).Item("brandesc"))
                End If
            End If
            cmdSwBranch.Text = I & " - " & branname
        End If

        ' Changing the text raises stockstatus_TextChanged, which already runs ShowReport when the
        ' text was different. The next call queries again regardless.
        stockstatus.Text = "HOLD-BALANCE"
        ShowReport()
    End Sub

    ''' <summary>
    ''' Builds and runs the hold/release query, binds the result, and then refreshes the totals and
    ''' the print button.
    ''' </summary>
    Private Sub ShowReport()
        sbranlist = "" : sLocaList = "" : sTranList = "" : misErrors = VariantType.Empty

        If misErrors > 0 Then
            Exit Sub
        End If

        Me.Cursor = Cursors.WaitCursor

        ' The outer select groups the unioned rows per document, invoice and item. BalanceQty is
        ' held minus released for that group.
        mQuery = "select dt.BranCode,dt.vochtype as DocType,dt.VochNo as DocNo,dt.VochDate as DocDate,"
        mQuery = mQuery + "dt.RefNo as InvoiceNo,dt.CustomerCode,dt.CustomerName,"
        mQuery = mQuery + "dt.ItemCode,dt.ItemDesc,sum(isnull(dt.holdqty,0)) as HoldQty,sum(isnull(dt.ReleaseQty,0)) as ReleaseQty,"
        mQuery = mQuery + "sum(isnull(dt.holdqty,0)-isnull(dt.ReleaseQty,0)) as BalanceQty "
        mQuery = mQuery + "from ("
        mQuery = mQuery + "select b.BranCode,b.vochtype,b.Vochno,b.VochDate,"
        ' A missing invoice number reads as the empty one that a release of the document stores,
        ' so both fall into the same group.
        mQuery = mQuery + "a.corrcode as CustomerCode,c.acctdesc as CustomerName,isnull(a.refno,'') as refno,"
        ' Hold rows carry a zero release quantity, and release rows below carry a zero hold
        ' quantity, so the group sums give each side's total. For example, a hold of 10 and
        ' releases of 3 and 4 give HoldQty 10, ReleaseQty 7 and BalanceQty 3.
        mQuery = mQuery + "b.ItemCode,b.ItemDesc,isnull(b.HoldQty,0) as HoldQty,0000000000.0000 as ReleaseQty "
        mQuery = mQuery + "from ((wmstran" & sYearTag & " b "
        mQuery = mQuery + "left join glmast" & sYearTag & " a on a.brancode=b.brancode and a.vochtype=b.vochtype and a.vochno=b.vochno) "
        mQuery = mQuery + "left join glaccts c on c.brancode=a.brancode and c.acctcode=a.corrcode) "
        ' Only uncancelled WMSOTW rows of the chosen branch count as holds. An iscancel that is
        ' null or not above zero means the row is not cancelled.
        mQuery = mQuery + "where (b.iscancel is null or b.iscancel<=0) and b.brancode=" & Val(brancode.Text) & " and b.vochtype='WMSOTW' "
        If Len(Trim(findvoch.Text)) > 0 Then
            ' Each search box adds a substring LIKE filter, with single quotes doubled so the text
            ' stays inside the SQL literal. A blank box adds nothing.
            mQuery = mQuery + "and b.vochno like '%" & Replace(Trim(findvoch.Text), "'", "''") & "%' "
        End If
        If Len(Trim(findinvno.Text)) > 0 Then
            mQuery = mQuery + "and a.refno like '%" & Replace(Trim(findinvno.Text), "'", "''") & "%' "
        End If
        If Len(Trim(FindAcct.Text)) > 0 Then
            mQuery = mQuery + "and c.acctdesc like '%" & Replace(Trim(FindAcct.Text), "'", "''") & "%' "
        End If
        If Len(Trim(finditemcode.Text)) > 0 Then
            mQuery = mQuery + "and b.ItemCode like '%" & Replace(Trim(finditemcode.Text), "'", "''") & "%' "
        End If
        If Len(Trim(FindItem.Text)) > 0 Then
            mQuery = mQuery + "and b.itemdesc like '%" & Replace(Trim(FindItem.Text), "'", "''") & "%' "
        End If
        mQuery = mQuery + "union all "
        ' Release rows are reported under the hold document they reference. Branch, type and
        ' number come from refbrancode, refvochtype and refvochno, and the date and customer code
        ' come from that document's header in d.
        mQuery = mQuery + "select a.refbrancode,a.refvochtype,a.refvochno,d.VochDate,"
        mQuery = mQuery + "d.corrcode as CustomerCode,c.acctdesc as CustomerName,a.refno,"
        mQuery = mQuery + "b.ItemCode,b.ItemDesc,0 as HoldQty,isnull(b.ReleaseQty,0) as ReleaseQty "
        mQuery = mQuery + "from (((wmstran" & sYearTag & " b "
        mQuery = mQuery + "left join glmast" & sYearTag & " a on a.brancode=b.brancode and a.vochtype=b.vochtype and a.vochno=b.vochno) "
        mQuery = mQuery + "left join glaccts c on c.brancode=a.brancode and c.acctcode=a.corrcode) "
        ' The inner join drops any release whose referenced header is not found in glmast.
        mQuery = mQuery + "inner join glmast d on d.brancode=a.refbrancode and d.vochtype=a.refvochtype and d.vochno=a.refvochno) "
        mQuery = mQuery + "where (b.iscancel is null or b.iscancel<=0) and b.brancode=" & Val(brancode.Text) & " and b.vochtype='WMSREL' "
        If Len(Trim(findvoch.Text)) > 0 Then
            ' Here the document search matches the referenced hold number, so both halves of the
            ' union are filtered on the same document.
            mQuery = mQuery + "and a.refvochno like '%" & Replace(Trim(findvoch.Text), "'", "''") & "%' "
        End If
        If Len(Trim(findinvno.Text)) > 0 Then
            mQuery = mQuery + "and a.refno like '%" & Replace(Trim(findinvno.Text), "'", "''") & "%' "
        End If
        If Len(Trim(FindAcct.Text)) > 0 Then
            mQuery = mQuery + "and c.acctdesc like '%" & Replace(Trim(FindAcct.Text), "'", "''") & "%' "
        End If
        If Len(Trim(finditemcode.Text)) > 0 Then
            mQuery = mQuery + "and b.ItemCode like '%" & Replace(Trim(finditemcode.Text), "'", "''") & "%' "
        End If
        If Len(Trim(FindItem.Text)) > 0 Then
            mQuery = mQuery + "and b.itemdesc like '%" & Replace(Trim(FindItem.Text), "'", "''") & "%' "
        End If
        mQuery = mQuery + ") dt group by dt.brancode,dt.vochtype,dt.vochno,dt.vochdate,dt.customercode,dt.customername,dt.refno,dt.itemcode,dt.itemdesc "
        ' HOLD-BALANCE keeps groups with something held and not fully released: hold 10 with
        ' release 7 stays, while hold 10 with release 10 is dropped. RELEASED-ONLY keeps groups
        ' with any release. ALL, like any other text, adds no HAVING clause.
        If UCase(stockstatus.Text) = "HOLD-BALANCE" Then
            mQuery = mQuery + "having sum(dt.holdqty)<>0 and sum(dt.holdqty)<>sum(dt.ReleaseQty) "
        ElseIf UCase(stockstatus.Text) = "RELEASED-ONLY" Then
            mQuery = mQuery + "having sum(dt.ReleaseQty)<>0 "
        ElseIf UCase(stockstatus.Text) = "ALL" Then

        End If
        ' Sorts by the first eight output columns, from branch through item code.
        mQuery = mQuery + "order by 1,2,3,4,5,6,7,8 "

        dtTable = getdataseq(dsnCompType, dsnCompStr, mQuery)

        Me.DataGridView1.DataSource = dtTable.DefaultView

        With DataGridView1
            .ReadOnly = True : .AllowUserToAddRows = False : .AllowUserToDeleteRows = False
            .AllowUserToResizeColumns = True

            .ColumnHeadersVisible = True
            .DefaultCellStyle.WrapMode = DataGridViewTriState.True

            .SelectionMode = DataGridViewSelectionMode.CellSelect : .MultiSelect = True

        End With


        With DataGridView1
            ' Columns are looked up by name, so the table returned by getdataseq must contain a
            ' rowid column besides the query's own columns, or this line throws.
            .Columns("rowid").Width = 35 : .Columns("rowid").HeaderText = "S.No."
            .Columns("brancode").Width = 20
            .Columns("doctype").Width = 35
            .Columns("docno").Width = 75
            .Columns("docdate").Width = 75
            .Columns("invoiceno").Width = 75
            .Columns("customercode").Width = 70
            .Columns("customername").Width = 200
            .Columns("itemcode").Width = 70
            .Columns("itemdesc").Width = 200
            .Columns("holdqty").Width = 70
            .Columns("releaseqty").Width = 70
            .Columns("balanceqty").Width = 70

            ' Right alignment also marks these three columns as numeric for ConvertToHtmlFile,
            ' which right-aligns any column styled this way.
            .Columns("holdqty").DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
            .Columns("releaseqty").DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
            .Columns("balanceqty").DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight

        End With

        Me.Cursor = Cursors.Default

        ' Errors from the three sums are ignored. With no rows the sums are null and the boxes
        ' are cleared.
        On Error Resume Next

        tholdqty.Text = dtTable.Compute("sum(HoldQty)", "") & ""
        treleased.Text = dtTable.Compute("sum(ReleaseQty)", "") & ""
        tbalance.Text = dtTable.Compute("sum(BalanceQty)", "") & ""

        On Error GoTo 0

        ' Printing is offered only when the query returned rows.
        If DataGridView1.RowCount > 0 Then
            cmdPrnt.Enabled = True
        Else
            cmdPrnt.Enabled = False
        End If

    End Sub

    Private Sub cmdPrvw_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
        RefrPrnt(1)
    End Sub

    Private Sub cmdPrnt_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdPrnt.Click
        RefrPrnt(2)
    End Sub

    ''' <summary>
    ''' Destinations 1 and 2 both give the same modal HTML preview built from the grid. Other values
    ''' do nothing after the empty-grid check.
    ''' </summary>
    Private Sub RefrPrnt(ByVal destout As Integer)

        misErrors = VariantType.Empty

        If misErrors > 0 Then
            Exit Sub
        End If

        ' An empty grid stops here with a message instead of producing an empty report.
        If DataGridView1.Rows.Count <= 0 Then
            Me.Cursor = Cursors.Default : MsgBox("Data not exist for selected criteria") : Exit Sub
        End If

        If destout = 1 Or destout = 2 Then
            Me.Cursor = Cursors.Default
            Dim DocText As String = ConvertToHtmlFile()

            Me.Cursor = Cursors.Default


            Dim RptFrm As New ShowHTMLRpt
            With RptFrm
                .WebBrowser1.DocumentText = DocText
                .ShowDialog()
                ' The form is disposed right after the dialog closes, since a form shown with
                ' ShowDialog is not disposed when it closes.
                .Dispose()
            End With
        End If
    End Sub

    Private Sub WMSViewHold_Disposed(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Disposed
        Me.Cursor = Cursors.Default
    End Sub

    Private Sub cmdExt_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdExt.Click
        Me.Close()
    End Sub

    Private Sub DataGridView1_CellContentClick(ByVal sender As System.Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs)

    End Sub

    ''' <summary>
    ''' Double-clicking any cell opens the release dialog for that row's document, just as the
    ''' update button does.
    ''' </summary>
    Private Sub DataGridView1_CellDoubleClick(ByVal sender As System.Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles DataGridView1.CellDoubleClick
        UpdateRelease()
    End Sub

    Private Sub ExitToolStripMenuItem2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ExitToolStripMenuItem2.Click
        Me.Close()
    End Sub

    Private Sub ExitToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ExitToolStripMenuItem.Click
        Me.Close()
    End Sub

    ''' <summary>
    ''' Renders the visible grid columns and rows as an HTML table, followed by one row holding the
    ''' three totals taken from the text boxes.
    ''' </summary>
    Private Function ConvertToHtmlFile() As String
        Dim strHTML As StringBuilder = New StringBuilder
        'DESIGNING HTML DOCUMENTS
        strHTML.Append("<html xmlns='http://www.w3.org/1999/xhtml'>")
        strHTML.Append("<head>")
        strHTML.Append("<title>")
        strHTML.Append("</title>")
        strHTML.Append("<style>")
        strHTML.Append("p.ex1 {")
        strHTML.Append("padding-bottom: 25px;")
        strHTML.Append("}")
        strHTML.Append("</style>")
        strHTML.Append("</head>")
        strHTML.Append("<body>")

        strHTML.Append("<center><h3>WMS Hold/Release Stock</center></h3>")

        Dim rptcolname As String = "", rptcolfrmt As String = ""

        rptcolname = "ROWID,BRANCODE,DOCTYPE,DOCNO,DOCDATE,INVOICENO,CUSTOMERCODE,CUSTOMERNAME,ITEMCODE,ITEMDESC,HOLDQTY,RELEASEQTY,BALANCEQTY" : rptcolfrmt = "ROWID,HOLDQTY,RELEASEQTY,BALANCEQTY"

        strHTML.Append("<p class='ex1'>")
        strHTML.Append("<table width='100%' align='center' border='1px' cellpadding='5' cellspacing='0' ")
        strHTML.Append("style='border: solid 1px blue; font-size: x-small;'>")

        'COLUMN NAME INTO HTML DOCUMENTS
        strHTML.Append("<tr align='center' valign='top'>")
        ' Hidden columns are skipped in both the header and the body, so each cell stays under its
        ' own header.
        For Cntr As Integer = 0 To DataGridView1.Columns.Count - 1
            If DataGridView1.Columns(Cntr).Visible = True Then
                strHTML.Append("<td align='center' valign='top' style='border: solid 1px blue;'>")
                strHTML.Append(DataGridView1.Columns(Cntr).HeaderText)
                strHTML.Append("</td>")
            End If
        Next
        strHTML.Append("</tr>")

        'ROW IMPORTING INTO HTML DOCUMENTS
        For cntrRow1 As Integer = 0 To DataGridView1.Rows.Count - 1
            strHTML.Append("<tr align='left' valign='top'>")
            For CntrRow2 As Integer = 0 To DataGridView1.Columns.Count - 1
                If DataGridView1.Columns(CntrRow2).Visible = True Then

                    ' Columns whose name contains DATE print as day-month-year, with a two-digit
                    ' day and month. Right-aligned columns print to the right and all others to
                    ' the left. A null or blank value gives a non-breaking space, so the cell
                    ' keeps its border.
                    If DataGridView1.Columns(CntrRow2).Name.ToUpper.Contains("DATE") Then
                        strHTML.Append("<td align='center' valign='top' style='border: solid 1px blue;'>")
                        If IsDBNull(DataGridView1.Rows(cntrRow1).Cells(CntrRow2).Value) = True Then
                            strHTML.Append("&nbsp")
                        ElseIf Len(Trim(DataGridView1.Rows(cntrRow1).Cells(CntrRow2).Value)) <= 0 Then
                            strHTML.Append("&nbsp")
                        Else
                            strHTML.Append(Format(DataGridView1.Rows(cntrRow1).Cells(CntrRow2).Value, "dd-MM-yyyy"))
                        End If
                        strHTML.Append("</td>")
                    ElseIf DataGridView1.Columns(CntrRow2).DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight Then
                        strHTML.Append("<td align='right' valign='top' style='border: solid 1px blue;'>")
                        If IsDBNull(DataGridView1.Rows(cntrRow1).Cells(CntrRow2).Value) = True Then
                            strHTML.Append("&nbsp")
                        ElseIf Len(Trim(DataGridView1.Rows(cntrRow1).Cells(CntrRow2).Value)) <= 0 Then
                            strHTML.Append("&nbsp")
                        Else
                            strHTML.Append(DataGridView1.Rows(cntrRow1).Cells(CntrRow2).Value)
                        End If
                        strHTML.Append("</td>")
                    Else
                        strHTML.Append("<td align='left' valign='top' style='border: solid 1px blue;'>")
                        If IsDBNull(DataGridView1.Rows(cntrRow1).Cells(CntrRow2).Value) = True Then
                            strHTML.Append("&nbsp")
                        ElseIf Len(Trim(DataGridView1.Rows(cntrRow1).Cells(CntrRow2).Value)) <= 0 Then
                            strHTML.Append("&nbsp")
                        Else
                            strHTML.Append(DataGridView1.Rows(cntrRow1).Cells(CntrRow2).Value)
                        End If
                        strHTML.Append("</td>")
                    End If
                End If
            Next
            strHTML.Append("</tr>")
        Next

        ' The totals row has labelled cells for hold, released and balance, each followed by its
        ' value copied from the text boxes. It therefore shows what ShowReport last computed
        ' rather than summing the rows here.
        strHTML.Append("<tr align='center' valign='top'>")
        strHTML.Append("<td align='right' valign='top' style='border: solid 1px blue;'>")
        strHTML.Append("</td>")
        strHTML.Append("<td align='left' valign='top' style='border: solid 1px blue;'>")
        strHTML.Append("</td>")
        strHTML.Append("<td align='left' valign='top' style='border: solid 1px blue;'>")
        strHTML.Append("</td>")
        strHTML.Append("<td align='left' valign='top' style='border: solid 1px blue;'>")
        strHTML.Append("Hold : ")
        strHTML.Append("</td>")
        strHTML.Append("<td align='right' valign='top' style='border: solid 1px black;'>")
        strHTML.Append(tholdqty.Text)
        strHTML.Append("</td>")
        strHTML.Append("<td align='left' valign='top' style='border: solid 1px blue;'>")
        strHTML.Append("</td>")
        strHTML.Append("<td align='left' valign='top' style='border: solid 1px blue;'>")
        strHTML.Append("Released : ")
        strHTML.Append("</td>")
        strHTML.Append("<td align='right' valign='top' style='border: solid 1px black;'>")
        strHTML.Append(treleased.Text)
        strHTML.Append("</td>")
        strHTML.Append("<td align='left' valign='top' style='border: solid 1px blue;'>")
        strHTML.Append("</td>")
        strHTML.Append("<td align='left' valign='top' style='border: solid 1px blue;'>")
        strHTML.Append("Balance : ")
        strHTML.Append("</td>")
        strHTML.Append("<td align='right' valign='top' style='border: solid 1px black;'>")
        strHTML.Append(tbalance.Text)
        strHTML.Append("</td>")
        strHTML.Append("</tr>")

        strHTML.Append("</table>")
        strHTML.Append("</p>")

        strHTML.Append("</body>")

        strHTML.Append("</html>")
        Return strHTML.ToString

    End Function

    Private Sub cmdShowReport_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdShowReport.Click
        ShowReport()
    End Sub

    Private Sub cmdUpdt_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdUpdt.Click
        UpdateRelease()
    End Sub

    Private Sub stockstatus_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles stockstatus.SelectedIndexChanged

    End Sub

    Private Sub stockstatus_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles stockstatus.TextChanged
        ShowReport()
    End Sub

    ''' <summary>
    ''' Opens the release dialog for the current row's hold document, and refreshes only if the
    ''' dialog reports an update.
    ''' </summary>
    Private Sub UpdateRelease()
        If DataGridView1.RowCount > 0 Then
            If DataGridView1.CurrentRow.Index >= 0 Then
                Dim LsBrCode As Decimal = 0, LsDocType As String, LsDocNo As String, LsInvno As String = ""
                With DataGridView1
                    ' Branch, type and number identify the hold document that the dialog works on.
                    LsBrCode = Val(.Rows(.CurrentRow.Index).Cells("brancode").Value)
                    LsDocType = .Rows(.CurrentRow.Index).Cells("doctype").Value
                    LsDocNo = .Rows(.CurrentRow.Index).Cells("docno").Value
                    LsInvno = .Rows(.CurrentRow.Index).Cells("invoiceno").Value
                End With
                ' The flag is cleared before the modal dialog opens, so only a True set while the
                ' dialog was open triggers the refresh below.
                MWMSRel_update = False
                Dim lsupdt As New WMSRELUpdt
                With lsupdt
                    .refbrancode.Text = LsBrCode
                    .refvochtype.Text = LsDocType
                    .refvochno.Text = LsDocNo
                    .ShowDialog()
                End With
                If MWMSRel_update = True Then
                    ShowReport()
                End If
            End If
        End If
    End Sub

    ''' <summary>
    ''' Asks HelpShow for a branch code. A blank answer leaves the branch and the grid unchanged.
    ''' Otherwise the button label is rebuilt as in Load, and the report reruns for the new branch.
    ''' </summary>
    Private Sub cmdSwBranch_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdSwBranch.Click
        Dim cCode As String = ""
        cCode = HelpShow("brancode", Me.Name, Me.brancode.Text, "brancode", Val(Me.brancode.Text), "")
        If Len(Trim(cCode)) > 0 Then
            Dim brn As Integer, branname As String
            brancode.Text = cCode
            brn = Val(Me.brancode.Text) : branname = ""
            Dim tbbranch As DataTable
            tbbranch = GetADBranches(brancode.Text)
            If tbbranch.Rows.Count > 0 Then
                If IsDBNull(tbbranch.Rows(0).Item("brandesc")) Then
                Else
                    branname = Trim(tbbranch.Rows(0).Item("brandesc"))
                End If
            End If
            Me.cmdSwBranch.Text = brn & " - " & branname
            ShowReport()
        End If
    End Sub

    ''' <summary>
    ''' Each keystroke in a search box reruns the full query with the new filter.
    ''' </summary>
    Private Sub findinvno_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles findinvno.TextChanged
        ShowReport()
    End Sub

    Private Sub FindAcct_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles FindAcct.TextChanged
        ShowReport()
    End Sub

    Private Sub FindItem_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles FindItem.TextChanged
        ShowReport()
    End Sub

    Private Sub finditemcode_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles finditemcode.TextChanged
        ShowReport()
    End Sub

    Private Sub findvoch_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles findvoch.TextChanged
        ShowReport()
    End Sub

    Private Sub DataGridView1_CellContentClick_1(ByVal sender As System.Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles DataGridView1.CellContentClick

    End Sub
End Class
