' Maintains warehouse release documents of type WMSREL. Each release lets out quantities held on a
' referenced outward document, with a header row in glmast and one row per released item in
' wmstran. On load the form reads the reference document's party and reference number, lists
' earlier releases in GridFind, and opens a new release whose grid shows each item's outstanding
' held balance. AddMode and CurRec drive every screen state: InitReco and RefrForm load or clear
' fields and grid, then ActiForm and ButtRefr decide what is editable and which buttons work.
' Saving validates, numbers new documents, rewrites the header and replaces the lines; cancelling
' flags both tables; printing renders the saved document as HTML.
Imports System.Data
Imports System.IO
Imports System.Data.OleDb
Imports System.Drawing.Printing
Imports System.Text
Imports System.Math
Imports MySql.Data.MySqlClient
Public Class WMSRELUpdt
    Dim ActiInit As VariantType
    ''' <summary>
    ''' 1 (VariantType.Null) when a saved document is loaded and 0 (Nothing, the value of
    ''' VariantType.Empty) when none is. ButtRefr enables Edit and Delete only when it is above
    ''' zero.
    ''' </summary>
    Dim CurRec As VariantType
    ''' <summary>
    ''' 0 while browsing and 1 (VariantType.Null) while a document is being added or edited. The
    ''' other methods test it with "= Nothing" for browse and "&gt;= 1" for editing.
    ''' </summary>
    Dim AddMode As VariantType
    ''' <summary>
    ''' Error counter reset to Nothing, which is 0, before each validation pass; any value above 0
    ''' stops the delete or save.
    ''' </summary>
    Dim misErrors As VariantType
    ''' <summary>
    ''' Scratch SQL text shared by every method, so each method builds and runs its statement before
    ''' calling another method that may overwrite it.
    ''' </summary>
    Dim mQuery As String
    Dim MaxCode As VariantType
    Dim CurrCode As VariantType
    ''' <summary>
    ''' Line number written while saving; RefrTotal also reuses it as a plain row counter.
    ''' </summary>
    Dim mtranno As Integer
    ''' <summary>
    ''' Find-list rows, bound to GridFind through their DefaultView.
    ''' </summary>
    Dim dtFindHelpData As DataTable
    Dim mFindQuery As String
    Dim mFindCond As String
    Dim mErrMessage As String
    ''' <summary>
    ''' Default date for a new document: set to the current time on load and to the last saved
    ''' document date after each successful save.
    ''' </summary>
    Dim mCurrDate As Date
    ''' <summary>
    ''' Rights taken from the first four characters of sAccess in the Load handler.
    ''' </summary>
    Dim AlowAdd, AlowEdt, AlowDel, AlowPrnt As Boolean
    Dim mlocacode_defa As Double = 0.0
    Dim AlowExport As Boolean
    Dim AlowEmail As Boolean
    Dim mprojcode As Decimal = 0.0

    ''' <summary>
    ''' Turns Enter into Tab for the listed control types so entry moves to the next field, and
    ''' returns True to mark the key as handled. Type names are compared in upper case, so
    ''' "Checkbox" still matches CheckBox. Enter on a SplitContainer hits an empty case and returns
    ''' the default False without calling the base handler. Every other key, and Enter on any other
    ''' control, goes to the base class.
    ''' </summary>
    Protected Overrides Function ProcessCmdKey(ByRef msg As System.Windows.Forms.Message, ByVal keyData As System.Windows.Forms.Keys) As Boolean
        Dim keyPressed As Keys
        ' WParam carries the key code of the message being processed.
        keyPressed = CType(msg.WParam.ToInt32(), Keys)
        If keyPressed = Keys.Enter Then
            Select Case Me.ActiveControl.GetType().Name.Trim.ToUpper
                Case "NumericUpDown".ToUpper
                    SendKeys.Send("{tab}")
                    ProcessCmdKey = True
                Case "TextBox".ToUpper
                    SendKeys.Send("{tab}")
                    ProcessCmdKey = True
                Case "RadioButton".ToUpper
                    SendKeys.Send("{tab}")
                    ProcessCmdKey = True
                Case "DateTimePicker".ToUpper
                    SendKeys.Send("{tab}")
                    ProcessCmdKey = True
                Case "ComboBox".ToUpper
                    SendKeys.Send("{tab}")
                    ProcessCmdKey = True
                Case "Checkbox".ToUpper
                    SendKeys.Send("{tab}")
                    ProcessCmdKey = True
                Case "TabControl".ToUpper
                    SendKeys.Send("{tab}")
                    ProcessCmdKey = True
                Case "Splitcontainer".ToUpper
                Case Else
                    ProcessCmdKey = MyBase.ProcessCmdKey(msg, keyData)
            End Select
        Else
            ProcessCmdKey = MyBase.ProcessCmdKey(msg, keyData)
        End If
    End Function
    ''' <summary>
    ''' Prepares the form for the reference document named by refbrancode, refvochtype and
    ''' refvochno, then leaves it in new-document mode.
    ''' </summary>
    Private Sub WMSRELUpdt_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Dim rsRefDoc, rsAccts As DataTable
        Dim mVersion As String = ""
        Dim filename As String
        Dim Vers As Object

        ' The release number in the title is the file version of this assembly's DLL under
        ' sComponentPath; when the file is absent the title ends with an empty version.
        filename = Me.GetType.Assembly.GetName.Name
        filename = filename & ".dll"
        If File.Exists(sComponentPath & "\" & filename) Then
            Vers = FileVersionInfo.GetVersionInfo(sComponentPath & "\" & filename)
            mVersion = Vers.FileVersion.ToString
        End If
        Me.Text = sMenudesc & " @ " & sCompName & " (" & sUserId & ") Rel. " & mVersion
        ' Each of the first four characters of sAccess grants one right when it is "1": add, edit,
        ' delete, print. For example, "1101" allows add, edit and print but not delete.
        AlowAdd = Mid(sAccess, 1, 1) = "1"
        AlowEdt = Mid(sAccess, 2, 1) = "1"
        AlowDel = Mid(sAccess, 3, 1) = "1"
        AlowPrnt = Mid(sAccess, 4, 1) = "1"


        ActiInit = Nothing
        CurRec = Nothing
        AddMode = Nothing

        vochtype.Text = "WMSREL"
        mCurrDate = Now

        KeyPreview = True

        ' The release is created in the same branch as the reference document.
        brancode.Text = Val(refbrancode.Text)
        ' Copies the party code (corrcode) and refno from the reference header; a missing row or a
        ' null column leaves the field as it was.
        mQuery = "Select * from glmast" & sYearTag & " where brancode=" & Val(refbrancode.Text) & " and vochtype='" & SqlText(refvochtype.Text) & "' and vochno='" & SqlText(refvochno.Text) & "'  "
        rsRefDoc = getdata(dsnCompType, dsnCompStr, mQuery)

        If rsRefDoc.Rows.Count >= 1 Then
            If IsDBNull(rsRefDoc.Rows(0).Item("corrcode")) Then
            Else
                corrcode.Text = rsRefDoc.Rows(0).Item("corrcode")
            End If

            If IsDBNull(rsRefDoc.Rows(0).Item("refno")) Then
            Else
                refno.Text = rsRefDoc.Rows(0).Item("refno")
            End If
        End If
        corrdesc.Text = ""
        ' Looks up the party's account description; corrdesc stays empty when the account is not
        ' found.
        mQuery = "Select acctdesc from glaccts" & sYearTag & " where brancode=" & Val(refbrancode.Text) & " and acctcode='" & SqlText(corrcode.Text) & "' "
        rsAccts = getdata(dsnCompType, dsnCompStr, mQuery)
        If rsAccts.Rows.Count >= 1 Then
            corrdesc.Text = IIf(IsDBNull(rsAccts.Rows(0).Item("acctdesc")) = True, "", rsAccts.Rows(0).Item("acctdesc"))
        End If
        ' Runs in two passes. The first InitReco, with AddMode 0 and an empty vochno, clears the
        ' form in browse state, and FindNow fills the list of earlier releases. Setting AddMode to
        ' 1 and calling InitReco again switches to a new document, so RefrForm shows **NEW**,
        ' today's date and the outstanding balances.
        vochno.Text = ""
        AddMode = Nothing
        CurRec = Nothing
        InitReco()
        FindNow()
        AddMode = VariantType.Null

        InitReco()
    End Sub
    ''' <summary>
    ''' Lists the non-cancelled WMSREL documents of this branch that point at the reference
    ''' document, ordered by number. SetupGridFindView formats the columns by position and
    ''' GridFind_CellDoubleClick reads brancode and vochno by name, so the select list must keep
    ''' these columns and their order.
    ''' </summary>
    Private Sub FindNow()
        mFindQuery = "select brancode,vochtype,vochno,vochdate from glmast "
        mFindQuery = mFindQuery & "where (iscancel is null or iscancel<=0) and brancode=" & Val(brancode.Text) & " and vochtype='WMSREL' "
        mFindQuery = mFindQuery & "and refbrancode=" & Val(refbrancode.Text) & " and refvochtype='" & SqlText(Trim(refvochtype.Text)) & "' and refvochno='" & SqlText(Trim(refvochno.Text)) & "' "
        mFindQuery = mFindQuery & "order by vochno "

        dtFindHelpData = getdata(dsnCompType, dsnCompStr, mFindQuery)
        GridFind.DataSource = dtFindHelpData.DefaultView
        SetupGridFindView()
    End Sub

    Private Sub SetupGridFindView()
        ' The style object is the grid's own header style, so the changes apply to it directly;
        ' setting M_view1 to Nothing only drops the local reference.
        Dim M_view1 As DataGridViewCellStyle = GridFind.ColumnHeadersDefaultCellStyle
        M_view1.BackColor = Color.Navy
        M_view1.ForeColor = Color.White
        M_view1.Font = New Font(GridFind.Font, FontStyle.Bold)
        M_view1.Alignment = DataGridViewContentAlignment.MiddleCenter
        M_view1 = Nothing

        With GridFind
            .ReadOnly = True
            .AutoSizeRowsMode = DataGridViewAutoSizeRowsMode.DisplayedCellsExceptHeaders
            .ColumnHeadersBorderStyle = DataGridViewHeaderBorderStyle.Single
            .CellBorderStyle = DataGridViewCellBorderStyle.Single
            .GridColor = Color.Black
            .RowHeadersVisible = False
            .SelectionMode = DataGridViewSelectionMode.CellSelect
            .MultiSelect = True

            ' Index 0 to 3 correspond to brancode, vochtype, vochno and vochdate as selected in
            ' FindNow.
            .Columns(0).Width = 40
            .Columns(0).DefaultCellStyle.BackColor = Color.Lavender
            .Columns(0).HeaderText = "BR"

            .Columns(1).Width = 70
            .Columns(1).DefaultCellStyle.BackColor = Color.Lavender
            .Columns(1).HeaderText = "TYPE"

            .Columns(2).Width = 70
            .Columns(2).DefaultCellStyle.BackColor = Color.Lavender
            .Columns(2).HeaderText = "DOC"

            .Columns(3).Width = 100
            .Columns(3).DefaultCellStyle.BackColor = Color.Lavender
            .Columns(3).HeaderText = "DATE"

        End With
    End Sub

    ''' <summary>
    ''' In browse mode, checks that vochno names an existing document of this branch and type, and
    ''' sets CurRec to 1 when it does or leaves it at 0. In add or edit mode, CurRec is left as the
    ''' caller set it. Either way, RefrForm then reloads fields and grid, and ActiForm the control
    ''' states.
    ''' </summary>
    Private Sub InitReco()

        If AddMode = Nothing Then
            CurRec = Nothing
            AddMode = Nothing

            If Len(Trim(vochno.Text)) <> 0 Then
                mQuery = "select a.* "
                mQuery = mQuery & "from glmast a "
                mQuery = mQuery & "where "
                mQuery = mQuery & "a.brancode=" & Val(brancode.Text) & " "
                mQuery = mQuery & "and a.vochtype='" & SqlText(Trim(vochtype.Text)) & "' and a.vochno='" & SqlText(Trim(vochno.Text)) & "' "
                mQuery = mQuery & "order by a.brancode,a.vochtype,a.vochno "
                Dim dref As DataTable
                dref = getdata(dsnCompType, dsnCompStr, mQuery)
                If dref.Rows.Count >= 1 Then
                    CurRec = VariantType.Null
                End If
            End If
        End If
        RefrForm()
        ActiForm()

    End Sub

    ''' <summary>
    ''' Clears and refills the fields when browsing, or when adding with no current record. A new
    ''' document (AddMode 1, CurRec 0) is filled from the reference document. A loaded document
    ''' (CurRec above 0) is filled from its saved header. The grid and totals are rebuilt in every
    ''' case.
    ''' </summary>
    Private Sub RefrForm()
        Dim rsRefDoc, rsAccts As DataTable

        If AddMode = Nothing Or (AddMode = VariantType.Null And CurRec = Nothing) Then
            isCancel.Visible = False
            txtMessage.Text = ""

            remarks.Text = ""
            tholdqty.Text = 0
            treleaseqty.Text = 0
            refno.Text = ""
            ' With CurRec 0 and AddMode 0 the fields are only cleared, so browsing with no
            ' document leaves an empty form.
            If CurRec <= 0 Then
                If AddMode = VariantType.Null Then
                    ' The **NEW** placeholder is replaced by ChckGLVno when saving.
                    ' PopulateDataGridView reads it through Val as 0 and therefore shows the
                    ' outstanding balances.
                    vochno.Text = "**NEW**"
                    vochdate.Value = Format(mCurrDate, sDTDefaultFMT)
                    ' Reads the reference header again because refno was cleared just above.
                    mQuery = "Select * from glmast" & sYearTag & " where brancode=" & Val(refbrancode.Text) & " and vochtype='" & SqlText(refvochtype.Text) & "' and vochno='" & SqlText(refvochno.Text) & "'  "
                    rsRefDoc = getdata(dsnCompType, dsnCompStr, mQuery)
                    If rsRefDoc.Rows.Count >= 1 Then
                        If IsDBNull(rsRefDoc.Rows(0).Item("corrcode")) Then
                        Else
                            corrcode.Text = rsRefDoc.Rows(0).Item("corrcode")
                        End If

                        If IsDBNull(rsRefDoc.Rows(0).Item("refno")) Then
                        Else
                            refno.Text = rsRefDoc.Rows(0).Item("refno")
                        End If
                    End If
                    corrdesc.Text = ""
                    mQuery = "Select acctdesc from glaccts" & sYearTag & " where brancode=" & Val(refbrancode.Text) & " and acctcode='" & SqlText(corrcode.Text) & "' "
                    rsAccts = getdata(dsnCompType, dsnCompStr, mQuery)
                    If rsAccts.Rows.Count >= 1 Then
                        corrdesc.Text = IIf(IsDBNull(rsAccts.Rows(0).Item("acctdesc")) = True, "", rsAccts.Rows(0).Item("acctdesc"))
                    End If
                End If
            Else
                If Len(Trim(vochno.Text)) <> 0 Then
                    mQuery = "select a.* "
                    mQuery = mQuery & "from glmast a "
                    ' Only non-cancelled headers are read, so for a cancelled document the fields
                    ' stay cleared.
                    mQuery = mQuery & "where (a.iscancel is null or a.iscancel<=0) "
                    mQuery = mQuery & "and a.brancode=" & Val(brancode.Text) & " "
                    mQuery = mQuery & "and a.vochtype='" & SqlText(Trim(vochtype.Text)) & "' and a.vochno='" & SqlText(Trim(vochno.Text)) & "' "
                    mQuery = mQuery & "order by a.brancode,a.vochtype,a.vochno "
                    Dim dref As DataTable
                    dref = getdata(dsnCompType, dsnCompStr, mQuery)
                    If dref.Rows.Count >= 1 Then
                        ' The isCancel label is shown when iscancel is above 0, and ButtRefr uses
                        ' its visibility to keep Edit and Delete disabled.
                        isCancel.Visible = IIf(IsDBNull(dref.Rows(0).Item("iscancel")) = True, False, IIf(dref.Rows(0).Item("iscancel") <= 0, False, True))

                        vochno.Text = IIf(IsDBNull(dref.Rows(0).Item("vochno")) = True, "", dref.Rows(0).Item("vochno"))

                        remarks.Text = IIf(IsDBNull(dref.Rows(0).Item("remarks")) = True, "", dref.Rows(0).Item("remarks"))
                        If IsDBNull(dref.Rows(0).Item("vochdate")) Then
                        Else
                            ' The date passes through sDTDefaultFMT text before it is assigned to
                            ' the picker.
                            vochdate.Value = Format(dref.Rows(0).Item("vochdate"), sDTDefaultFMT)
                        End If

                        If IsDBNull(dref.Rows(0).Item("refno")) Then
                        Else
                            refno.Text = dref.Rows(0).Item("refno")
                        End If

                    End If
                End If



            End If

        End If
        PopulateDataGridView()
        RefrTotal()
    End Sub


    ''' <summary>
    ''' Applies AddMode to the controls. Date, remarks and grid become editable only at AddMode 1 or
    ''' more, and the date also needs sEdtdateAlow of 1 or more. refno is always read-only because
    ''' it is copied from the reference document.
    ''' </summary>
    Private Sub ActiForm()

        TabControl1.SelectedTab = TabPage1
        vochdate.Enabled = AddMode >= 1 And sEdtdateAlow >= 1
        remarks.ReadOnly = IIf(AddMode >= 1, False, True)
        DataGridView1.ReadOnly = IIf(AddMode >= 1, False, True)
        refno.ReadOnly = True


        ButtRefr()

        ' The panel stays enabled in both modes; only its colour marks browsing (grey) against
        ' editing (transparent).
        If AddMode = Nothing Then
            Panel1.Enabled = True
            Panel1.BackColor = Color.LightGray
        Else
            Panel1.Enabled = True
            Panel1.BackColor = Color.Transparent
            If vochdate.Enabled = True Then
                vochdate.Focus()
            End If

        End If

    End Sub

    ''' <summary>
    ''' Every button is first disabled and then re-enabled for the current mode only, so no button
    ''' stays on from an earlier state. When browsing, New needs the add right, and Edit and Delete
    ''' need their right, a loaded document and no cancelled flag. When adding or editing, only
    ''' Save, Revert and Exit are available.
    ''' </summary>
    Private Sub ButtRefr()
        cmdNew.Enabled = False
        cmdEdt.Enabled = False
        cmdDel.Enabled = False
        cmdSav.Enabled = False
        cmdRev.Enabled = False
        cmdExt.Enabled = True
        If AddMode = Nothing Then
            cmdNew.Enabled = AlowAdd
            cmdEdt.Enabled = AlowEdt And CurRec > 0 And Not isCancel.Visible
            cmdDel.Enabled = AlowDel And CurRec > 0 And Not isCancel.Visible
            cmdSav.Enabled = False
            cmdRev.Enabled = False
            cmdExt.Enabled = True
        Else
            cmdSav.Enabled = True
            cmdRev.Enabled = True
        End If

    End Sub

    ''' <summary>
    ''' Starts a new document only from browse mode. AddMode 1 with CurRec 0 makes RefrForm show
    ''' **NEW** and the outstanding balances; a click while already adding or editing changes
    ''' nothing.
    ''' </summary>
    Private Sub cmdNew_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdNew.Click
        TabControl1.SelectedTab = TabPage1
        If AddMode = Nothing Then
            AddMode = VariantType.Null
            CurRec = Nothing
            InitReco()
        Else

        End If
    End Sub

    ''' <summary>
    ''' Switches the loaded document into edit mode without reloading it. The grid keeps the saved
    ''' lines and quantities, and only the control states change.
    ''' </summary>
    Private Sub cmdEdt_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdEdt.Click
        TabControl1.SelectedTab = TabPage1
        If AddMode = Nothing Then
            AddMode = VariantType.Null
        End If
        ActiForm()
    End Sub

    ''' <summary>
    ''' Cancels the loaded document instead of removing rows. Its lines and header get iscancel=1,
    ''' and the header also records the cancelling user and time. The action is refused when the
    ''' document date falls within the posted period.
    ''' </summary>
    Private Sub cmdDel_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles cmdDel.Click
        Dim aDocDate As String
        Dim ans As Object
        Dim mcurdate As Date
        TabControl1.SelectedTab = TabPage1
        If AddMode = Nothing Then
            misErrors = Nothing
            mcurdate = vochdate.Value
            aDocDate = ""
            ' The latest postdate in adsetup marks the end of the posted period; the check is
            ' skipped when that value is blank.
            aDocDate = getitem(dsnCompType, dsnCompStr, "select max(postdate) as postdate from adsetup ")
            If IsDBNull(aDocDate) Then
            Else
                If Len(Trim(aDocDate)) <= 0 Then
                Else
                    ' The dates are compared as text, so the order is chronological only when
                    ' sDtQuery produces the same sortable layout as postdate. A document dated
                    ' exactly on the posted date is also refused.
                    If Format(mcurdate, sDtQuery) <= Trim(aDocDate) Then
                        ans = MsgBox("Cannot delete transactions in Posted Period", MsgBoxStyle.OkOnly, "WARNING")
                        misErrors = misErrors + 1
                    End If
                End If
            End If
            If misErrors > 0 Then
                Exit Sub
            End If

            ans = MsgBox("Are You Sure, Cancel this document ?", MsgBoxStyle.YesNo, "Question")
            If ans = MsgBoxResult.Yes Then
                misErrors = Nothing
                mErrMessage = ""
                ' Lines are flagged first, and the header only when that succeeded. A non-blank
                ' return from exec_sql is treated as the error text.
                mQuery = "Update wmstran" & sYearTag & " set "
                mQuery = mQuery & "iscancel=1 "
                mQuery = mQuery & "Where vochtype='" & SqlText(vochtype.Text) & "' and vochno='" & SqlText(vochno.Text) & "' and brancode=" & Val(brancode.Text) & " "
                mErrMessage = exec_sql(dsnCompType, dsnCompStr, mQuery)

                ''update glmast
                If Len(Trim(mErrMessage)) <= 0 Then
                    mQuery = "Update glmast" & sYearTag & " set "
                    mQuery = mQuery & "iscancel=1,"
                    mQuery = mQuery & "cancuser='" & SqlText(sUserId) & "',"
                    mQuery = mQuery & "cancdttm='" & Format(Now, "yyyy/MM/dd HH:mm") & "' "
                    mQuery = mQuery & "Where vochtype='" & SqlText(vochtype.Text) & "' and vochno='" & SqlText(vochno.Text) & "' and brancode=" & Val(brancode.Text) & " "
                    mErrMessage = exec_sql(dsnCompType, dsnCompStr, mQuery)
                End If

                If Len(Trim(mErrMessage)) > 0 Then
                    misErrors = misErrors + 1
                    txtMessage.Text = mErrMessage
                    MsgBox("Deletion Failed ...... " & Trim(mErrMessage), MsgBoxStyle.OkOnly)
                Else
                    ' After success the form goes back to browse mode with no document. FindNow
                    ' skips cancelled headers, so the cancelled document drops out of the list.
                    MWMSRel_update = True
                    MsgBox("Document Deletion/Cancelled Seccessfully!")
                    vochno.Text = ""
                    AddMode = Nothing
                    CurRec = Nothing
                    InitReco()
                    FindNow()
                End If
            End If
        End If
    End Sub

    Private Sub cmdsav_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdSav.Click
        Dim x As String
        Dim ans As VariantType
        Dim cIsValidPeriod As Boolean
        Dim mholdqty, mreleaseqty As Double
        RefrTotal()
        misErrors = Nothing

        ' Each check runs only while no error has been found yet, so only the first problem is
        ' reported.
        If misErrors <= 0 And IsDBNull(vochdate.Value) Then
            ans = MsgBox("Date not properly entered!", MsgBoxStyle.OkOnly, "WARNING")
            misErrors = misErrors + 1
        End If

        ' A grid with no rows cannot be saved; this happens, for example, when nothing remains
        ' outstanding on the reference document.
        If misErrors <= 0 And DataGridView1.Rows.Count <= 0 Then
            ans = MsgBox("No Child Transactions exist, save will not process further", MsgBoxStyle.OkOnly, "WARNING")
            misErrors = misErrors + 1
        End If

        ' No line may release more than the balance on hold that it shows.
        For Each row As DataGridViewRow In DataGridView1.Rows
            ' Compares absolute values. For example, hold 5 with release -6 fails because 6
            ' exceeds 5, while hold 5 with release 5 passes.
            If misErrors <= 0 And Math.Abs(Val(row.Cells("releaseqty").Value)) > Math.Abs(Val(row.Cells("holdqty").Value)) Then
                ans = MsgBox("Release-Qty is more than Balance Hold-Qty", MsgBoxStyle.OkOnly, "WARNING")
                misErrors = misErrors + 1
            End If
        Next

        If misErrors > 0 Then
            vochdate.Focus()
            Exit Sub
        End If
        ' A false result from ChckPerd stops the save before anything is written.
        cIsValidPeriod = ChckPerd(vochdate.Value)
        If cIsValidPeriod = False Then
            ans = MsgBox("Invalid Date", MsgBoxStyle.OkOnly, "WARNING")
            misErrors = misErrors + 1
        End If

        If misErrors > 0 Then
            Exit Sub


        End If

        ' Numbering happens only after validation has passed. ChckGLVno receives the date, type
        ' and branch, and both a blank number and the **NEW** placeholder get a real number.
        If Len(Trim(vochno.Text)) <= 0 Or vochno.Text = "**NEW**" Then
            vochno.Text = ChckGLVno(vochdate.Value, vochtype.Text, brancode.Text)
        End If

        txtMessage.Text = ""
        misErrors = Nothing
        mErrMessage = ""
        mQuery = "brancode=" & Val(brancode.Text) & " and vochtype='" & SqlText(Trim(vochtype.Text)) & "' "
        mQuery = mQuery & "and vochno='" & SqlText(Trim(vochno.Text)) & "' "
        ' A header containing only its key fields is inserted only when no header with this
        ' branch, type and number exists. The update below then fills every field, so new and
        ' edited documents share one path.
        If check_tranexist(dsnCompType, dsnCompStr, "glmast" & sYearTag & "", mQuery) Then
            ''already exist, do nothing
        Else
            ''insert glmast
            mQuery = "Insert Into glmast" & sYearTag & _
                "(brancode,vochtype,vochno,iscancel,cancuser,cancdttm,entruser,entrdttm) "
            mQuery = mQuery & "Values(" & Val(brancode.Text) & ",'" & SqlText(vochtype.Text) & "',"
            mQuery = mQuery & "'" & SqlText(vochno.Text) & "',"
            mQuery = mQuery & "0,'','','" & SqlText(sUserId) & "','" & Format(Now, "yyyy/MM/dd HH:mm") & "'"
            mQuery = mQuery & ")"
            mErrMessage = exec_sql(dsnCompType, dsnCompStr, mQuery)
            If Len(Trim(mErrMessage)) <= 0 Then
                ' Marks that a stored record now exists for this number.
                CurRec = VariantType.Null
            Else
                MsgBox(mErrMessage, MsgBoxStyle.OkOnly)
                Exit Sub
            End If

        End If
        ''update glmast
        If Len(Trim(mErrMessage)) <= 0 Then
            mQuery = "Update glmast" & sYearTag & " Set "
            mQuery = mQuery & "vochdate='" & Format(vochdate.Value, "yyyy/MM/dd") & "',"
            mQuery = mQuery & "corrcode='" & SqlText(corrcode.Text) & "',"
            ' corrdesc is written to both corrdesc and prtyname with apostrophes doubled.
            ' Apostrophes in remarks, refvochno and refno are removed instead.
            mQuery = mQuery & "corrdesc='" & Replace(corrdesc.Text, "'", "''") & "',"
            mQuery = mQuery & "prtyname='" & Replace(corrdesc.Text, "'", "''") & "',"
            mQuery = mQuery & "remarks='" & Replace(remarks.Text, "'", "") & "',"

            mQuery = mQuery & "refbrancode=" & Val(refbrancode.Text) & ","
            mQuery = mQuery & "refvochtype='" & SqlText(Trim(refvochtype.Text)) & "',"
            mQuery = mQuery & "refvochno='" & Replace(refvochno.Text, "'", "") & "',"
            mQuery = mQuery & "refno='" & Replace(refno.Text, "'", "") & "',"
            ' Saving always clears the cancel flag, cancel user and cancel time on the header.
            mQuery = mQuery & "iscancel=0,cancuser='',cancdttm='',"
            mQuery = mQuery & "updtuser='" & SqlText(sUserId) & "',"
            mQuery = mQuery & "updtdttm='" & Format(Now, "yyyy/MM/dd HH:mm") & "' "
            mQuery = mQuery & "where vochtype='" & SqlText(vochtype.Text) & "' and vochno='" & SqlText(vochno.Text) & "' "
            mQuery = mQuery & "and brancode=" & Val(brancode.Text) & " "
            mErrMessage = exec_sql(dsnCompType, dsnCompStr, mQuery)
        End If
        ''Delete All Child Rec
        If Len(Trim(mErrMessage)) <= 0 Then
            ' Flags every stored line as cancelled. Lines rewritten in the loop below get
            ' iscancel=0 again, and the purge after the loop deletes the rest.
            mQuery = "update wmstran" & sYearTag & " set iscancel=1 "
            mQuery = mQuery & "Where vochtype='" & SqlText(vochtype.Text) & "' and vochno='" & SqlText(vochno.Text) & "' and brancode=" & Val(brancode.Text) & " "
            mErrMessage = exec_sql(dsnCompType, dsnCompStr, mQuery)
        End If

        x = ""
        If Len(Trim(mErrMessage)) <= 0 Then
            Dim idx As Integer
            mtranno = 0
            For idx = 0 To DataGridView1.Rows.Count - 1
                If IsDBNull(DataGridView1.Rows(idx).Cells("itemcode").Value) Then
                Else
                    mholdqty = 0.0 : mreleaseqty = 0.0
                    If IsDBNull(DataGridView1.Rows(idx).Cells("holdqty").Value) Then
                    Else
                        mholdqty = Math.Abs(Val(DataGridView1.Rows(idx).Cells("holdqty").Value))
                    End If

                    If IsDBNull(DataGridView1.Rows(idx).Cells("releaseqty").Value) Then
                    Else
                        mreleaseqty = Math.Abs(Val(DataGridView1.Rows(idx).Cells("releaseqty").Value))
                    End If
                    ' Rows with a blank item code or a zero release are skipped, so their stored
                    ' lines remain flagged and the purge removes them.
                    If Len(Trim(DataGridView1.Rows(idx).Cells("itemcode").Value)) <> 0 And mreleaseqty <> 0 Then
                        ' The line key comes from the grid's "#." column, which
                        ' PopulateDataGridView numbers 1, 2, 3 in load order.
                        mtranno = Val(DataGridView1.Rows(idx).Cells("tranno").Value)
                        mQuery = "brancode=" & Val(brancode.Text) & " and vochtype='" & SqlText(Trim(vochtype.Text)) & "' "
                        mQuery = mQuery & "and vochno='" & SqlText(Trim(vochno.Text)) & "' "
                        mQuery = mQuery & "and tranno=" & mtranno & " "
                        ' Inserts a row holding only the key fields when the line does not exist
                        ' yet; the update that follows fills in the values.
                        If check_tranexist(dsnCompType, dsnCompStr, "wmstran" & sYearTag & "", mQuery) = False Then
                            ''insert wmstran
                            mQuery = "Insert Into wmstran" & sYearTag & _
                                "(brancode,vochtype,vochno,tranno,iscancel) "
                            mQuery = mQuery & "Values(" & Val(brancode.Text) & ",'" & SqlText(vochtype.Text) & "',"
                            mQuery = mQuery & "'" & SqlText(vochno.Text) & "',"
                            mQuery = mQuery & mtranno & ",0"
                            mQuery = mQuery & ")"
                            mErrMessage = exec_sql(dsnCompType, dsnCompStr, mQuery)
                            If Len(Trim(mErrMessage)) > 0 Then
                                ' A failed insert jumps to sysend, skipping the remaining rows.
                                ' The purge below is then skipped too, because mErrMessage is no
                                ' longer blank.
                                GoTo sysend
                            End If
                        End If

                        ''update wmstran
                        mQuery = "update wmstran" & sYearTag & " set "

                        mQuery = mQuery & "vochdate='" & Format(vochdate.Value, "yyyy/MM/dd") & "',"
                        If IsDBNull(DataGridView1.Rows(idx).Cells("locacode").Value) Then
                            mQuery = mQuery & "locacode=0,"
                        Else
                            mQuery = mQuery & "locacode=" & Val(DataGridView1.Rows(idx).Cells("locacode").Value) & ","
                        End If
                        If IsDBNull(DataGridView1.Rows(idx).Cells("itemcode").Value) Then
                            mQuery = mQuery & "itemcode='',"
                        Else
                            mQuery = mQuery & "itemcode='" & SqlText(Trim(DataGridView1.Rows(idx).Cells("itemcode").Value)) & "',"
                        End If
                        mQuery = mQuery & "itemdesc='" & Replace(Trim(DataGridView1.Rows(idx).Cells("itemdesc").Value), "'", "''") & "',"
                        ' Quantities are stored as absolute values. The line is written as a
                        ' credit: drcrtype C, sign -1, crqty and costqty equal to the release, and
                        ' drqty 0.
                        mQuery = mQuery & "holdqty=" & mholdqty & ","
                        mQuery = mQuery & "releaseqty=" & mreleaseqty & ","
                        mQuery = mQuery & "calccost=1,"
                        mQuery = mQuery & "costqty=" & mreleaseqty & ","
                        mQuery = mQuery & "stcktran=0,"
                        mQuery = mQuery & "drcrtype='C',drcrsign=-1,"
                        mQuery = mQuery & "crqty=" & mreleaseqty & ","
                        mQuery = mQuery & "drqty=0,"
                        mQuery = mQuery & "iscancel=0 "
                        mQuery = mQuery & "where brancode=" & Val(brancode.Text) & " and vochtype='" & SqlText(Trim(vochtype.Text)) & "' "
                        mQuery = mQuery & "and vochno='" & SqlText(Trim(vochno.Text)) & "' "
                        mQuery = mQuery & "and tranno=" & mtranno & " "
                        mErrMessage = exec_sql(dsnCompType, dsnCompStr, mQuery)
                        If Len(Trim(mErrMessage)) > 0 Then
                            ' A failed update leaves the loop the same way as a failed insert.
                            GoTo sysend
                        End If
                    End If
                End If
            Next
        End If
sysend:
        If Len(Trim(mErrMessage)) <= 0 Then

            If Len(x) > 0 Then
                Dim mcmd As String = ""
                mcmd = exec_sql(dsnCompType, dsnCompStr, x)
                If Len(Trim(mcmd)) > 0 Then
                    mQuery = "update wmstran set iscancel=0 "
                    mQuery = mQuery & "Where brancode=" & Val(brancode.Text) & " and  vochtype='" & SqlText(vochtype.Text) & "' and vochno='" & SqlText(vochno.Text) & "' "
                    mErrMessage = exec_sql(dsnCompType, dsnCompStr, mQuery)
                    If Len(Trim(mErrMessage)) > 0 Then
                        MsgBox(mQuery & " - " & mErrMessage)
                        Exit Sub
                    Else
                        MsgBox(mcmd & " - " & x)
                        Exit Sub
                    End If
                End If
            End If
        End If
        ' Deletes the lines still flagged by the earlier update, which are the lines for rows
        ' skipped in the loop.
        If Len(Trim(mErrMessage)) <= 0 Then
            mQuery = "Delete From wmstran" & sYearTag & " Where iscancel=1 and vochtype='" & SqlText(vochtype.Text) & "' and vochno='" & SqlText(vochno.Text) & "' "
            mQuery = mQuery & "and brancode=" & Val(brancode.Text) & " "
            mErrMessage = exec_sql(dsnCompType, dsnCompStr, mQuery)
            If Len(Trim(mErrMessage)) > 0 Then
                MsgBox(mErrMessage)
                Exit Sub
            End If
        End If

        If Len(Trim(mErrMessage)) > 0 Then
            misErrors = misErrors + 1
            txtMessage.Text = mErrMessage
            MsgBox("Saving Failed ...... " & Trim(mErrMessage), MsgBoxStyle.OkOnly)
        Else
            MWMSRel_update = True
            ' The next new document defaults to this date. The form then reloads the saved
            ' document in browse mode and refreshes the find list.
            mCurrDate = vochdate.Value
            AddMode = Nothing
            CurRec = VariantType.Null
            RefrForm()
            ActiForm()
            FindNow()
        End If
    End Sub
    ''' <summary>
    ''' Discards edits by returning to browse mode and reloading whatever vochno holds through
    ''' InitReco; nothing is written.
    ''' </summary>
    Private Sub cmdrev_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdRev.Click
        CurRec = Nothing
        AddMode = Nothing
        InitReco()

    End Sub

    ''' <summary>
    ''' Rebuilds the seven grid columns each time the grid is filled, and only Release-Qty can be
    ''' edited. Each column's Name is the key for the Cells("...") lookups elsewhere. The column
    ''' order must match the positional arrays in PopulateDataGridView: number, store, item,
    ''' reference item, description, hold, release.
    ''' </summary>
    Private Sub SetupGridView()

        Dim rtranno As New DataGridViewTextBoxColumn()
        With rtranno
            .HeaderText = "#."
            .Name = "tranno"
            .DataPropertyName = "tranno"
            .Width = 35
            .ValueType = GetType(Double)
            .ReadOnly = True
            .Frozen = False
            .Resizable = DataGridViewTriState.True
            .SortMode = DataGridViewColumnSortMode.NotSortable
            .DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleCenter
            .DefaultCellStyle.BackColor = Color.Lavender
        End With

        Dim rlocacode As New DataGridViewTextBoxColumn()
        With rlocacode
            .HeaderText = "Store"
            .Name = "locacode"
            .DataPropertyName = "locacode"
            .ValueType = GetType(String)
            .Width = 75
            .ReadOnly = True
            .Frozen = False
            .Resizable = DataGridViewTriState.True
            .SortMode = DataGridViewColumnSortMode.NotSortable
            .DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleLeft
            .DefaultCellStyle.BackColor = Color.Lavender
        End With

        Dim ritemcode As New DataGridViewTextBoxColumn()
        With ritemcode
            .HeaderText = "ItemCode"
            .Name = "itemcode"
            .DataPropertyName = "itemcode"
            .ValueType = GetType(String)
            .Width = 75
            .ReadOnly = True
            .Frozen = False
            .Resizable = DataGridViewTriState.True
            .SortMode = DataGridViewColumnSortMode.NotSortable
            .DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleLeft
            .DefaultCellStyle.BackColor = Color.Lavender
        End With

        Dim rrefitemcode As New DataGridViewTextBoxColumn()
        With rrefitemcode
            .HeaderText = "Ref ItemCode"
            .ValueType = GetType(String)
            .Name = "refitemcode"
            .DataPropertyName = "refitemcode"
            .Width = 75
            .ReadOnly = True
            .Frozen = False
            .Resizable = DataGridViewTriState.True
            .SortMode = DataGridViewColumnSortMode.NotSortable
            .DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleLeft
            .DefaultCellStyle.BackColor = Color.Lavender
        End With

        Dim ritemdesc As New DataGridViewTextBoxColumn()
        With ritemdesc
            .HeaderText = "Description"
            .Name = "itemdesc"
            .DataPropertyName = "itemdesc"
            .ValueType = GetType(String)
            .Width = 250
            .ReadOnly = True
            .Frozen = False
            .Resizable = DataGridViewTriState.True
            .SortMode = DataGridViewColumnSortMode.NotSortable
            .DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleLeft
            .DefaultCellStyle.BackColor = Color.Lavender
        End With

        Dim rholdqty As New DataGridViewNumericTextBoxColumn()
        With rholdqty
            .HeaderText = "Balance Hold-Qty"
            .Name = "holdqty"
            .DataPropertyName = "holdqty"
            .AllowDecimal = True
            .Width = 75
            .ReadOnly = True
            .Frozen = False
            .Resizable = DataGridViewTriState.True
            .ValueType = GetType(Decimal)
            .DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
            .MaxInputLength = 15
            .DefaultCellStyle.Format = "#,##0.0000"
            .DefaultCellStyle.BackColor = Color.Lavender
        End With

        Dim rReleaseqty As New DataGridViewNumericTextBoxColumn()
        With rReleaseqty
            .HeaderText = "Release-Qty"
            .Name = "releaseqty"
            .DataPropertyName = "releaseqty"
            .AllowDecimal = True
            .Width = 75
            .ReadOnly = False
            .Frozen = False
            .Resizable = DataGridViewTriState.True
            .ValueType = GetType(Decimal)
            .DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
            .MaxInputLength = 15
            .DefaultCellStyle.Format = "#,##0.0000"
        End With

        With DataGridView1
            ' Users cannot add or delete rows, so the grid holds only lines loaded from the
            ' database.
            .AllowUserToAddRows = False
            .AllowUserToDeleteRows = False

            .AllowUserToResizeColumns = True
            .Columns.Clear()
            .Columns.Add(rtranno)
            .Columns.Add(rlocacode)
            .Columns.Add(ritemcode)
            .Columns.Add(rrefitemcode)
            .Columns.Add(ritemdesc)
            .Columns.Add(rholdqty)
            .Columns.Add(rReleaseqty)
            .Refresh()
        End With
    End Sub

    ''' <summary>
    ''' Fills the grid from one of two sources, depending on whether vochno holds a saved number.
    ''' </summary>
    Private Sub PopulateDataGridView()
        Dim jj As Integer
        DataGridView1.Rows.Clear()
        SetupGridView()

        ' Val of an empty string or of **NEW** is 0, so an unsaved document shows the outstanding
        ' balance for each store and item.
        If Val(vochno.Text) <= 0 Then
            ' The inner union adds the hold quantities on the lines of the WMSOTW document named
            ' by refbrancode and refvochno. It also adds the release quantities of every
            ' non-cancelled WMSREL line pointing at the same reference. Grouping by store and item
            ' and keeping groups where held exceeds released gives BalanceQty. Example: held 10
            ' with earlier releases of 4 and 3 gives 3; releases totalling 10 drop the item.
            mQuery = "select dt.locacode,dt.ItemCode,x.refitemcode,dt.ItemDesc,sum(isnull(dt.holdqty,0)) as HoldQty,sum(isnull(dt.ReleaseQty,0)) as ReleaseQty,"
            mQuery = mQuery & "sum(isnull(dt.holdqty,0)-isnull(dt.ReleaseQty,0)) as BalanceQty "
            mQuery = mQuery & "from ("
            mQuery = mQuery & "select b.BranCode,b.vochtype,b.Vochno,b.VochDate,"
            mQuery = mQuery & "b.locacode,a.corrcode as CustomerCode,c.acctdesc as CustomerName,"
            mQuery = mQuery & "b.ItemCode,b.ItemDesc,isnull(b.HoldQty,0) as HoldQty,000000000.0000 as ReleaseQty "
            mQuery = mQuery & "from ((wmstran" & sYearTag & " b "
            mQuery = mQuery & "left join glmast" & sYearTag & " a on a.brancode=b.brancode and a.vochtype=b.vochtype and a.vochno=b.vochno) "
            mQuery = mQuery & "left join glaccts c on c.brancode=a.brancode and c.acctcode=a.corrcode) "
            mQuery = mQuery & "where (b.iscancel is null or b.iscancel<=0) "
            mQuery = mQuery & "and b.brancode=" & Val(refbrancode.Text) & " and b.vochtype='WMSOTW' and b.vochno='" & SqlText(Trim(refvochno.Text)) & "' "
            mQuery = mQuery & "union all "
            mQuery = mQuery & "select a.refbrancode,a.refvochtype,a.refvochno,d.VochDate,"
            mQuery = mQuery & "b.locacode,d.corrcode as CustomerCode,c.acctdesc as CustomerName,"
            mQuery = mQuery & "b.ItemCode,b.ItemDesc,0 as HoldQty,isnull(b.ReleaseQty,0) as ReleaseQty "
            mQuery = mQuery & "from (((wmstran" & sYearTag & " b "
            mQuery = mQuery & "left join glmast" & sYearTag & " a on a.brancode=b.brancode and a.vochtype=b.vochtype and a.vochno=b.vochno) "
            mQuery = mQuery & "left join glaccts c on c.brancode=a.brancode and c.acctcode=a.corrcode) "
            mQuery = mQuery & "left join glmast d on d.brancode=a.refbrancode and d.vochtype=a.refvochtype and d.vochno=a.refvochno) "
            mQuery = mQuery & "where (b.iscancel is null or b.iscancel<=0) and b.brancode=" & Val(brancode.Text) & " and b.vochtype='WMSREL' "
            mQuery = mQuery & "and a.refbrancode=" & Val(refbrancode.Text) & " and a.refvochtype='" & SqlText(Trim(refvochtype.Text)) & "' and "
            mQuery = mQuery & "a.refvochno='" & SqlText(Trim(refvochno.Text)) & "' "
            mQuery = mQuery & ") dt "
            mQuery = mQuery & "left join icitems x on x.itemcode=dt.itemcode "
            mQuery = mQuery & "group by dt.locacode,dt.itemcode,x.refitemcode,dt.itemdesc "
            mQuery = mQuery & "having sum(dt.holdqty)<>0 and sum(dt.holdqty)>sum(dt.ReleaseQty) "
            mQuery = mQuery & "order by 1,2 "

            Dim rsData As DataTable
            rsData = getdata(dsnCompType, dsnCompStr, mQuery)
            Dim row1 As String()
            For jj = 0 To rsData.Rows.Count - 1
                If Not IsDBNull(rsData.Rows(jj).Item("itemcode")) Then
                    ' The balance goes into the hold column and the release starts at 0. jj+1
                    ' becomes the line number used as tranno on save; rows with a null item code
                    ' are skipped, which leaves gaps in that numbering.
                    row1 = {jj + 1, IIf(IsDBNull(rsData.Rows(jj).Item("locacode")), " ", rsData.Rows(jj).Item("locacode")), IIf(IsDBNull(rsData.Rows(jj).Item("itemcode")), " ", rsData.Rows(jj).Item("itemcode")), IIf(IsDBNull(rsData.Rows(jj).Item("refitemcode")), " ", rsData.Rows(jj).Item("refitemcode")), IIf(IsDBNull(rsData.Rows(jj).Item("itemdesc")), " ", rsData.Rows(jj).Item("itemdesc")), IIf(IsDBNull(rsData.Rows(jj).Item("BalanceQty")), 0, rsData.Rows(jj).Item("BalanceQty")), 0}
                    DataGridView1.Rows.Add(row1)

                End If
            Next
        Else
            ' A saved document shows its own stored lines in tranno order with their saved
            ' quantities. The query has no iscancel filter.
            mQuery = "Select b.locacode,b.itemcode,c.refitemcode,c.itemdesc,b.holdqty,b.releaseqty "
            mQuery = mQuery & "From (wmstran" & sYearTag & " b "
            mQuery = mQuery & "left join icitems" & sYearTag & " c on c.itemcode=b.itemcode) "
            mQuery = mQuery & "where b.brancode=" & Val(brancode.Text) & " "
            mQuery = mQuery & "and b.vochtype='" & SqlText(vochtype.Text) & "' and b.vochno='" & SqlText(vochno.Text) & "' "
            mQuery = mQuery & "order by b.tranno "

            Dim rsData As DataTable
            rsData = getdata(dsnCompType, dsnCompStr, mQuery)
            Dim row1 As String()
            For jj = 0 To rsData.Rows.Count - 1
                If Not IsDBNull(rsData.Rows(jj).Item("itemcode")) Then
                    row1 = {jj + 1, IIf(IsDBNull(rsData.Rows(jj).Item("locacode")), " ", rsData.Rows(jj).Item("locacode")), IIf(IsDBNull(rsData.Rows(jj).Item("itemcode")), " ", rsData.Rows(jj).Item("itemcode")), IIf(IsDBNull(rsData.Rows(jj).Item("refitemcode")), " ", rsData.Rows(jj).Item("refitemcode")), IIf(IsDBNull(rsData.Rows(jj).Item("itemdesc")), " ", rsData.Rows(jj).Item("itemdesc")), IIf(IsDBNull(rsData.Rows(jj).Item("holdqty")), 0, rsData.Rows(jj).Item("holdqty")), IIf(IsDBNull(rsData.Rows(jj).Item("releaseqty")), 0, rsData.Rows(jj).Item("releaseqty"))}
                    DataGridView1.Rows.Add(row1)

                End If
            Next
        End If
    End Sub

    ''' <summary>
    ''' Handling the event keeps the grid's default error dialog from appearing, for example when a
    ''' typed release value cannot be converted to Decimal.
    ''' </summary>
    Private Sub DataGridView1_DataError(ByVal sender As System.Object, ByVal e As System.Windows.Forms.DataGridViewDataErrorEventArgs) Handles DataGridView1.DataError
        e.Cancel = True
    End Sub

    ''' <summary>
    ''' Clicking a cell, finishing an edit or pressing F2 refreshes the totals, but only while
    ''' adding or editing.
    ''' </summary>
    Private Sub DataGridView1_CellClick(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles DataGridView1.CellClick
        If AddMode >= 1 Then
            Datagridupdate1(e.RowIndex, False, False)
        End If
    End Sub

    Private Sub DataGridView1_CellEndEdit(ByVal sender As System.Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles DataGridView1.CellEndEdit
        If AddMode >= 1 Then
            Datagridupdate1(e.RowIndex, False, True)
        End If
    End Sub

    Private Sub DataGridView1_KeyDown(ByVal sender As System.Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles DataGridView1.KeyDown

        If AddMode >= 1 Then
            Select Case e.KeyCode
                Case Keys.F2
                    Datagridupdate1(0, True, True)
            End Select
        End If

    End Sub
    Private Sub DataGridView1_UserDeletedRow(ByVal sender As System.Object, ByVal e As System.Windows.Forms.DataGridViewRowEventArgs) Handles DataGridView1.UserDeletedRow
        RefrTotal()
    End Sub

    ''' <summary>
    ''' Clears the message line and recomputes the totals when the grid is editable and has rows.
    ''' </summary>
    Private Sub Datagridupdate1(ByVal M_RowIndex As Double, ByVal MIs_HelpKey As Boolean, ByVal MIsEdit As Boolean)
        If AddMode >= 1 And DataGridView1.ReadOnly = False And DataGridView1.RowCount > 0 Then
            txtMessage.Text = " "

            RefrTotal()
        End If
        Exit Sub
    End Sub
    ''' <summary>
    ''' Adds the absolute hold quantities into tholdqty and the release quantities, with their sign,
    ''' into treleaseqty. Example: holds 5 and -3 with releases 2 and 3 give 8 and 5. The loop stops
    ''' at the first row whose release cell is DBNull, and On Error Resume Next silently skips any
    ''' statement that fails on a bad cell.
    ''' </summary>
    Private Sub RefrTotal()
        On Error Resume Next
        Dim ii As Integer
        tholdqty.Text = 0
        treleaseqty.Text = 0
        mtranno = 0
        For ii = 0 To DataGridView1.Rows.Count - 1
            mtranno = mtranno + 1
            If IsDBNull(DataGridView1.Rows(ii).Cells("holdqty").Value) Then

            Else
                tholdqty.Text = Val(tholdqty.Text) + Math.Abs(Val(DataGridView1.Rows(ii).Cells("holdqty").Value))
            End If
            If IsDBNull(DataGridView1.Rows(ii).Cells("releaseqty").Value) Then
                Exit For
            End If
            treleaseqty.Text = Val(treleaseqty.Text) + Val(DataGridView1.Rows(ii).Cells("releaseqty").Value)
        Next
        On Error GoTo 0

    End Sub
    ''' <summary>
    ''' Doubles each apostrophe so the text can sit inside a single-quoted SQL literal; for example,
    ''' it's becomes it''s.
    ''' </summary>
    Private Function SqlText(ByVal value As String) As String
        Return Replace(value, "'", "''")
    End Function

    ''' <summary>
    ''' The Exit button and both Exit menu items simply close the form.
    ''' </summary>
    Private Sub cmdext_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdExt.Click
        Me.Close()
    End Sub

    Private Sub ExitToolStripMenuItem2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ExitToolStripMenuItem2.Click
        Me.Close()
    End Sub

    Private Sub ExitToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ExitToolStripMenuItem.Click
        Me.Close()
    End Sub


    ''' <summary>
    ''' Reads the saved header joined with its lines, item details and brand, and shows the result
    ''' as HTML in a modal ShowHTMLRpt window that is disposed after it closes. The lines come from
    ''' the database, while number, date, party, remarks and total come from the form. Unsaved edits
    ''' therefore reach the heading and the total but not the lines.
    ''' </summary>
    Private Sub cmdPrnt_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdPrnt.Click
        Dim rsData As DataTable
        TabControl1.SelectedTab = TabPage1
        Me.Cursor = Cursors.AppStarting
        mQuery = "select a.brancode,a.vochtype,a.vochno,a.vochdate,a.refbrancode,a.refvochtype,a.refvochno,a.refno,a.refdate,a.remarks,a.trantype,"
        mQuery = mQuery & "a.corrcode as PrtyCode,c.acctdesc as PrtyName,"
        mQuery = mQuery & "a.address as PrtyAddr,a.telno as PrtyTel,c.strno as PrtyGST,"
        mQuery = mQuery & "a.footer1,a.footer2,"
        mQuery = mQuery & "b.tranno,b.locacode,b.itemcode,d.refitemcode,d.itemdesc,d.packsize,d.pkngunit,"
        mQuery = mQuery & "g.branddesc as itembrand,"
        mQuery = mQuery & "b.releaseqty as qty,b.freeqty,b.rate,b.amount,b.discpct,b.discamnt,b.staxpct,b.staxamnt,b.netamnt "
        mQuery = mQuery & "from (((((glmast" & sYearTag & " a "
        mQuery = mQuery & "left join wmstran" & sYearTag & " b on b.brancode=a.brancode and b.vochtype=a.vochtype and b.vochno=a.vochno) "
        mQuery = mQuery & "left join glaccts" & sYearTag & " c on c.brancode=a.refbrancode and c.acctcode=a.corrcode) "
        mQuery = mQuery & "left join icitems" & sYearTag & " d on d.itemcode=b.itemcode) "
        mQuery = mQuery & "left join glaccts" & sYearTag & " e on e.brancode=a.refbrancode and e.acctcode=a.spercode) "
        mQuery = mQuery & "left join icitembrands g on g.brandcode=d.brandcode) "
        mQuery = mQuery & "where a.brancode=" & Val(brancode.Text) & " "
        mQuery = mQuery & "and a.vochtype='" & SqlText(vochtype.Text) & "' "
        mQuery = mQuery & "and a.vochno='" & SqlText(vochno.Text) & "' "
        rsData = getdata(dsnCompType, dsnCompStr, mQuery)

        ' No header matches, for example while the form still shows an unsaved **NEW** document.
        If rsData.Rows.Count <= 0 Then
            Me.Cursor = Cursors.Default
            MsgBox("Data not exist for selected criteria")
            Exit Sub
        End If
        Me.Cursor = Cursors.Default
        Dim mHtml As String = ConvertToHtmlFile(rsData)

        Me.Cursor = Cursors.Default


        Dim RptFrm As ShowHTMLRpt
        RptFrm = New ShowHTMLRpt
        With RptFrm
            .WebBrowser1.DocumentText = mHtml
            .ShowDialog()
            .Dispose()
        End With
    End Sub
    ''' <summary>
    ''' Builds the whole page as one string: a heading from the form fields, a detail table from
    ''' myTable, a total row, and two signature lines.
    ''' </summary>
    Private Function ConvertToHtmlFile(myTable As DataTable) As String
        Dim builder As New StringBuilder()


        builder.Append("<html xmlns='http://www.w3.org/1999/xhtml'>")

        builder.Append("<head>")

        builder.Append("<title>")

        builder.Append("</title>")

        builder.Append("<style>")

        builder.Append("p.ex1 {")
        builder.Append("padding-bottom: 25px;")
        builder.Append("}")

        builder.Append("</style>")

        builder.Append("</head>")

        builder.Append("<body>")

        builder.Append("<br />")

        ' Each heading element closes center before h1 and h3.
        builder.Append("<center><h1>" & scompnameprint & "</center></h1>")
        builder.Append("<center><h3>Warehouse Stock Outward</center></h3>")

        builder.Append("<br />")

        builder.Append("<table align='left' cellpadding='5' cellspacing='0' style='font-size: small;'>")

        builder.Append("<tr align='left' valign='top'>")

        builder.Append("<td width='100px' align='left' valign='top' >Inward Note :</td>")

        builder.Append("<td width='170px' align='left' valign='top' style='border: solid 1px blue;'>")
        builder.Append(vochtype.Text & " - " & vochno.Text)
        builder.Append("</td>")

        builder.Append("</tr>")
        builder.Append("</table>")

        builder.Append("<table align='right' cellpadding='5' cellspacing='0' style='font-size: small;'>")

        builder.Append("<tr align='left' valign='top'>")

        builder.Append("<td width='100px' align='right' valign='top' >Date :</td>")

        builder.Append("<td width='170px' align='left' valign='top' style='border: solid 1px blue;'>")
        builder.Append(Format(vochdate.Value, "dd-MMM-yyyy"))
        builder.Append("</td>")

        builder.Append("</tr>")

        builder.Append("</table>")

        builder.Append("<br />")

        builder.Append("<br />")

        builder.Append("<table align='left' cellpadding='5' cellspacing='0' style='font-size: small;'>")

        builder.Append("<tr align='left' valign='top'>")

        ' The caption for the party box is the text of the txtcorrcode control.
        builder.Append("<td width='100px' align='left' valign='top' >" & txtcorrcode.Text & "</td>")

        builder.Append("<td width='400px' align='left' valign='top' style='border: solid 1px blue;'>")
        builder.Append(Trim(corrcode.Text) & " " & Trim(corrdesc.Text))
        builder.Append("</td>")

        builder.Append("</tr>")

        builder.Append("</table>")

        builder.Append("<br />")

        builder.Append("<br />")

        builder.Append("<table align='left' cellpadding='5' cellspacing='0' style='font-size: small;'>")

        builder.Append("<tr align='left' valign='top'>")

        builder.Append("<td width='100px' align='left' valign='top' >Remarks :</td>")

        builder.Append("<td width='400px' height='100px' align='left' valign='top' style='border: solid 1px blue;'>")
        ' A non-breaking space keeps the remarks box visible when the remarks are blank.
        If Len(Trim(remarks.Text)) <= 0 Then
            builder.Append("&nbsp;")

        Else
            builder.Append(remarks.Text)
        End If

        builder.Append("</td>")

        builder.Append("</tr>")

        builder.Append("</table>")

        builder.Append("<br />")

        builder.Append("<br />")

        builder.Append("<br />")
        builder.Append("<br />")
        builder.Append("<br />")
        builder.Append("<br />")
        builder.Append("<br />")
        builder.Append("<br />")
        ''Table Detail

        builder.Append("<table width='80%' align='left' border='1px' cellpadding='5' cellspacing='0' ")

        builder.Append("style='border: solid 1px Silver; font-size: x-small;'>")

        Dim rptcolname, rptcolfrmt As String
        rptcolname = "TRANNO,ITEMCODE,ITEMDESC,PKNGUNIT,QTY"
        rptcolfrmt = "TRANNO,QTY"
        ''header
        builder.Append("<tr align='center' valign='top'>")

        Dim cCol As Integer
        For cCol = 0 To myTable.Columns.Count - 1
            ' Contains is a substring test on the comma-separated list. ITEMCODE, ITEMDESC,
            ' PKNGUNIT, TRANNO and QTY pass; REFITEMCODE and FREEQTY do not. Printed columns
            ' follow the query's column order.
            If rptcolname.Contains(myTable.Columns(cCol).ColumnName.ToUpper) Then
                builder.Append("<td align='center' valign='top' style='border: solid 1px blue;'>")
                builder.Append(myTable.Columns(cCol).ColumnName)
                builder.Append("</td>")
            End If
        Next

        builder.Append("</tr>")
        Dim cRow As Integer
        For cRow = 0 To myTable.Rows.Count - 1

            builder.Append("<tr align='left' valign='top'>")

            For cCol = 0 To myTable.Columns.Count - 1
                ' Body cells use the same filter as the header cells, so the two line up.
                If rptcolname.Contains(myTable.Columns(cCol).ColumnName.ToUpper) Then
                    ' TRANNO and QTY are right-aligned; the other printed columns are
                    ' left-aligned.
                    If rptcolfrmt.Contains(myTable.Columns(cCol).ColumnName.ToUpper) Then
                        builder.Append("<td align='right' valign='top' style='border: solid 1px blue;'>")
                        builder.Append(myTable.Rows(cRow)(cCol))
                        builder.Append("</td>")
                    Else
                        builder.Append("<td align='left' valign='top' style='border: solid 1px blue;'>")
                        builder.Append(myTable.Rows(cRow)(cCol))
                        builder.Append("</td>")

                    End If

                End If
            Next

            builder.Append("</tr>")

        Next
        'grand stot
        builder.Append("<tr align='center' valign='top'>")

        ' Four blank cells followed by the total place the total under QTY, the fifth printed
        ' column in the query order TRANNO, ITEMCODE, ITEMDESC, PKNGUNIT, QTY.
        builder.Append("<td align='right' valign='top' style='border: solid 1px blue;'>")
        builder.Append("</td>")
        builder.Append("<td align='left' valign='top' style='border: solid 1px blue;'>")
        builder.Append("</td>")
        builder.Append("<td align='left' valign='top' style='border: solid 1px blue;'>")
        builder.Append("</td>")
        builder.Append("<td align='left' valign='top' style='border: solid 1px blue;'>")
        builder.Append("</td>")

        builder.Append("<td align='right' valign='top' style='border: solid 1px black;'>")
        ' The total is the form's treleaseqty as computed by RefrTotal, not a sum over myTable.
        builder.Append(treleaseqty.Text)
        builder.Append("</td>")

        builder.Append("</tr>")

        builder.Append("</table>")


        builder.Append("<br />")

        builder.Append("<br />")

        builder.Append("<br />")
        builder.Append("<br />")
        builder.Append("<br />")
        builder.Append("<br />")
        builder.Append("<br />")
        builder.Append("<br />")

        ''Signature

        builder.Append("<table align='center' cellpadding='5' cellspacing='0' style='font-size: small;'>")

        builder.Append("<tr align='center' valign='top'>")

        builder.Append("<td width='200px' align='center' valign='top' ><hr style='border: 1px solid black;'/></td>")

        builder.Append("<td width='200px' align='center' valign='top' ><hr style='border: 1px solid black;'/></td>")

        builder.Append("</tr>")

        builder.Append("</table>")


        builder.Append("<table align='center' cellpadding='5' cellspacing='0' style='font-size: small;'>")

        builder.Append("<tr align='center' valign='top'>")

        builder.Append("<td width='200px' align='center' valign='top' >Store</td>")

        builder.Append("<td width='200px' align='center' valign='top' >Customer</td>")

        builder.Append("</tr>")

        builder.Append("</table>")

        builder.Append("</p>")

        builder.Append("</body>")

        builder.Append("</html>")

        Return builder.ToString()
    End Function

    ''' <summary>
    ''' Releases everything: while adding or editing, each row's release is set to its hold quantity
    ''' (hold 3.5 gives release 3.5), and then the totals refresh.
    ''' </summary>
    Private Sub cmdDelivered_Click(sender As Object, e As EventArgs) Handles cmdDelivered.Click
        Dim idx As Integer
        If AddMode >= 1 Then
            For idx = 0 To DataGridView1.Rows.Count - 1
                DataGridView1.Rows(idx).Cells("releaseqty").Value = Val(DataGridView1.Rows(idx).Cells("holdqty").Value)
            Next
            RefrTotal()
        End If
    End Sub

    Private Sub GridFind_CellContentClick(ByVal sender As System.Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles GridFind.CellContentClick

    End Sub

    ''' <summary>
    ''' Opens the double-clicked document from the find list in browse mode. Header-row clicks
    ''' (RowIndex -1) are ignored. CurRec is set to 1 directly rather than through InitReco, and
    ''' RefrForm then loads the header and the stored lines.
    ''' </summary>
    Private Sub GridFind_CellDoubleClick(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles GridFind.CellDoubleClick
        If GridFind.Rows.Count > 0 And e.RowIndex >= 0 Then
            With GridFind
                If IsDBNull(.Rows(e.RowIndex).Cells("brancode").Value) Then
                Else
                    ' The branch and number are taken from the chosen row; a null cell leaves the
                    ' field unchanged.
                    brancode.Text = .Rows(e.RowIndex).Cells("brancode").Value
                End If

                If IsDBNull(.Rows(e.RowIndex).Cells("vochno").Value) Then
                Else
                    vochno.Text = .Rows(e.RowIndex).Cells("vochno").Value
                End If
            End With
            CurRec = VariantType.Null
            AddMode = Nothing
            RefrForm()
            ActiForm()

        End If
    End Sub

 
End Class
