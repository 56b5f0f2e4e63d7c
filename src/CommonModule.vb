Imports Npgsql

''' <summary>
''' The ERP's common module, reduced to what the two forms use: the session values that the menu
''' sets after login, and the data access over PostgreSQL (dsnCompType "PGSQL", dsnCompStr an
''' Npgsql connection string).
''' </summary>
Public Module CommonModule
    Public sUserId As String = ""
    Public sCompName As String = ""
    Public scompnameprint As String = ""
    Public sMenudesc As String = ""
    ''' <summary>Rights by position: 1 add, 2 edit, 3 delete, 4 print; "1" grants.</summary>
    Public sAccess As String = ""
    Public sBranCode As String = ""
    Public sLinkDoc As String = ""
    Public sLinkBranch As String = ""
    Public sbranlist As String = ""
    Public sComponentPath As String = ""
    ''' <summary>Suffix of the year's tables; "" for the plain tables.</summary>
    Public sYearTag As String = ""
    Public dsnCompType As String = "PGSQL"
    Public dsnCompStr As String = ""
    Public sDTDefaultFMT As String = "yyyy-MM-dd"
    Public sDtQuery As String = "yyyy-MM-dd"
    ''' <summary>1 or more lets a new release's date be changed.</summary>
    Public sEdtdateAlow As Integer = 0
    ''' <summary>Set by WMSRELUpdt after a save or a cancel; WMSViewHold then reloads.</summary>
    Public MWMSRel_update As Boolean = False

    ''' <summary>
    ''' The query's rows. Values go in as parameters @p0, @p1, ... in the order given.
    ''' </summary>
    Public Function getdata(ByVal sType As String, ByVal sDsn As String, ByVal sQuery As String, ByVal ParamArray aValues() As Object) As DataTable
        Dim dtData As New DataTable
        Using cn As New NpgsqlConnection(sDsn), da As New NpgsqlDataAdapter(sQuery, cn)
            For i As Integer = 0 To aValues.Length - 1
                da.SelectCommand.Parameters.AddWithValue("p" & i, aValues(i))
            Next
            da.Fill(dtData)
        End Using
        Return dtData
    End Function

    ''' <summary>
    ''' The query's rows behind a first column "rowid" that numbers them 1, 2, 3.
    ''' </summary>
    Public Function getdataseq(ByVal sType As String, ByVal sDsn As String, ByVal sQuery As String) As DataTable
        Dim dtData As DataTable = getdata(sType, sDsn, sQuery)
        dtData.Columns.Add("rowid", GetType(Integer)).SetOrdinal(0)
        For i As Integer = 0 To dtData.Rows.Count - 1
            dtData.Rows(i)("rowid") = i + 1
        Next
        Return dtData
    End Function

    ''' <summary>
    ''' The first column of the first row as text; "" when there is no row or it is null.
    ''' </summary>
    Public Function getitem(ByVal sType As String, ByVal sDsn As String, ByVal sQuery As String, ByVal ParamArray aValues() As Object) As String
        Dim dtData As DataTable = getdata(sType, sDsn, sQuery, aValues)
        If dtData.Rows.Count = 0 OrElse IsDBNull(dtData.Rows(0)(0)) Then Return ""
        Return CStr(dtData.Rows(0)(0))
    End Function

    ''' <summary>
    ''' Runs the statement: "" on success, the database's error text on failure.
    ''' </summary>
    Public Function exec_sql(ByVal sType As String, ByVal sDsn As String, ByVal sStatement As String) As String
        Try
            Using cn As New NpgsqlConnection(sDsn), cmd As New NpgsqlCommand(sStatement, cn)
                cn.Open()
                cmd.ExecuteNonQuery()
            End Using
            Return ""
        Catch ex As Exception
            Return ex.Message
        End Try
    End Function

    ''' <summary>
    ''' Whether the table holds a row matching the condition that the caller built.
    ''' </summary>
    Public Function check_tranexist(ByVal sType As String, ByVal sDsn As String, ByVal sTable As String, ByVal sWhere As String) As Boolean
        Return getdata(sType, sDsn, "select 1 from " & sTable & " where " & sWhere & " limit 1").Rows.Count > 0
    End Function

    ''' <summary>
    ''' That branch's row of adbranches, with brancode and brandesc.
    ''' </summary>
    Public Function GetADBranches(ByVal sBrancode As String) As DataTable
        Return getdata(dsnCompType, dsnCompStr, "select brancode,brandesc from adbranches where brancode=@p0", CInt(Val(sBrancode)))
    End Function

    ''' <summary>
    ''' False when the date lies in the posted period, on or before the latest adsetup.postdate,
    ''' compared as text in sDtQuery's form; True otherwise, also when no postdate is set.
    ''' </summary>
    Public Function ChckPerd(ByVal dDate As Date) As Boolean
        Dim sPostDate As String = Trim(getitem(dsnCompType, dsnCompStr, "select max(postdate) from adsetup"))
        Return Len(sPostDate) = 0 OrElse Format(dDate, sDtQuery) > sPostDate
    End Function

    ''' <summary>
    ''' The next document number of that branch and type: one more than the highest numeric
    ''' vochno, "1" for the first, plain digits.
    ''' </summary>
    Public Function ChckGLVno(ByVal dDate As Date, ByVal sVochType As String, ByVal sBrancode As String) As String
        Dim sMax As String = getitem(dsnCompType, dsnCompStr, "select max(cast(vochno as numeric)) from glmast" & sYearTag &
            " where brancode=@p0 and vochtype=@p1 and vochno ~ '^[0-9]+$'", CInt(Val(sBrancode)), Trim(sVochType))
        Return CStr(Val(sMax) + 1)
    End Function

    ''' <summary>
    ''' The branch lookup: lists adbranches with the current branch selected and returns the chosen
    ''' row's value of sReturnField, or "" when the lookup is cancelled. Only the "brancode" help
    ''' is used.
    ''' </summary>
    Public Function HelpShow(ByVal sHelpField As String, ByVal sFormName As String, ByVal sValue As String, ByVal sReturnField As String, ByVal nBranCode As Decimal, ByVal sCondition As String) As String
        Using frm As New HelpShowForm
            frm.GridHelp.DataSource = getdata(dsnCompType, dsnCompStr, "select brancode,brandesc from adbranches order by brancode")
            frm.sReturnField = sReturnField
            frm.sCurrent = Trim(sValue)
            frm.ShowDialog()
            Return frm.sResult
        End Using
    End Function
End Module
