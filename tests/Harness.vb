Imports System.Reflection

''' <summary>
''' Makes the test database from db/schema.sql once, and sets the session values that the ERP's
''' menu would set. WMS_TEST_DSN names the server; by default PostgreSQL on 127.0.0.1.
''' </summary>
<SetUpFixture>
Public Class Harness
    Public Shared ReadOnly Server As String = If(Environment.GetEnvironmentVariable("WMS_TEST_DSN"), "Host=127.0.0.1;Port=5432;Username=postgres")

    <OneTimeSetUp>
    Public Sub MakeDatabase()
        Dim sAdmin As String = Server & ";Database=postgres;Pooling=false"
        Assert.AreEqual("", exec_sql("PGSQL", sAdmin, "drop database if exists wmstest with (force)"))
        Assert.AreEqual("", exec_sql("PGSQL", sAdmin, "create database wmstest"))
        dsnCompType = "PGSQL"
        dsnCompStr = Server & ";Database=wmstest"
        Assert.AreEqual("", exec_sql(dsnCompType, dsnCompStr, IO.File.ReadAllText(DataFile("schema.sql"))))
    End Sub

    Public Shared Function DataFile(ByVal sName As String) As String
        Return IO.Path.Combine(TestContext.CurrentContext.TestDirectory, sName)
    End Function
End Class

''' <summary>
''' Each test starts from the sample company of example/sample.sql: branches 1 and 2, postdate
''' 2026-06-30, outward documents 1001 and 1002 in branch 1 (1001: ITM001 10 and ITM002 5;
''' 1002: ITM003 8 and ITM001 4 in store 2), 2001 and 2002 in branch 2, and release 1 of
''' 2026-12-02 giving out 4 of ITM001 on 1001. Modal windows are answered by the steps a test
''' queues with Expect; a message box that no step expects is closed and kept in Said.
''' </summary>
Public MustInherit Class FormTest
    Private ReadOnly Steps As New Queue(Of KeyValuePair(Of Func(Of Form, Boolean), Action(Of Form)))
    Private WithEvents Tmr As Timer
    Protected Said As New List(Of String)

    <SetUp>
    Public Sub FreshData()
        Sql("truncate adbranches, adsetup, glaccts, icitembrands, icitems, glmast, wmstran")
        Sql(IO.File.ReadAllText(Harness.DataFile("sample.sql")))
        sUserId = "TESTER" : sAccess = "1111" : sBranCode = "1" : sLinkDoc = "" : sLinkBranch = ""
        sCompName = "Sample Trading Co." : scompnameprint = sCompName : sMenudesc = "WMS Hold/Release Stock"
        sComponentPath = IO.Path.GetDirectoryName(GetType(WMSViewHold).Assembly.Location)
        sEdtdateAlow = 1
        MWMSRel_update = False
        Steps.Clear()
        Said.Clear()
        Tmr = New Timer With {.Interval = 50}
        Tmr.Start()
    End Sub

    <TearDown>
    Public Sub CloseAll()
        Tmr.Dispose()
        For Each f As Form In Application.OpenForms.Cast(Of Form).ToList()
            f.Dispose()
        Next
    End Sub

    Protected Sub Sql(ByVal sStatement As String)
        Assert.AreEqual("", exec_sql(dsnCompType, dsnCompStr, sStatement))
    End Sub

    Protected Function Value(ByVal sQuery As String) As String
        Return getitem(dsnCompType, dsnCompStr, sQuery)
    End Function

    Protected Function Opened(Of T As Form)(ByVal frm As T) As T
        frm.Show()
        Application.DoEvents()
        Return frm
    End Function

    ''' <summary>Queues the answer to the next modal form of type T.</summary>
    Protected Sub Expect(Of T As Form)(ByVal act As Action(Of T))
        Steps.Enqueue(New KeyValuePair(Of Func(Of Form, Boolean), Action(Of Form))(Function(f) TypeOf f Is T, Sub(f) act(CType(f, T))))
    End Sub

    ''' <summary>Queues the answer to the next message box: the button with that caption.</summary>
    Protected Sub Answer(ByVal sButton As String)
        Steps.Enqueue(New KeyValuePair(Of Func(Of Form, Boolean), Action(Of Form))(AddressOf IsMessageBox, Sub(f) Press(f, sButton)))
    End Sub

    Protected Sub AssertAnswered()
        Assert.AreEqual(0, Steps.Count, "an expected window did not open")
    End Sub

    Private Shared Function IsMessageBox(ByVal f As Form) As Boolean
        Return f.GetType.Name = "MessageBoxForm"
    End Function

    Private Sub Press(ByVal f As Form, ByVal sButton As String)
        Said.Add(CStr(ReadPrivate(f, "msgbox_text")))
        For Each btn As Button In f.Controls.OfType(Of Button)()
            If btn.Text.Replace("&", "") = sButton Then btn.PerformClick() : Return
        Next
        f.Close()
    End Sub

    Private Sub Tmr_Tick(ByVal sender As Object, ByVal e As EventArgs) Handles Tmr.Tick
        Dim f As Form = Application.OpenForms.Cast(Of Form).LastOrDefault(Function(x) x.Visible AndAlso x.Modal)
        If f Is Nothing Then Return
        ' Keys go to the active window: wait until the window manager has made it so.
        If f IsNot Form.ActiveForm Then f.Activate() : Return
        If Steps.Count > 0 AndAlso Steps.Peek.Key.Invoke(f) Then
            Steps.Dequeue().Value.Invoke(f)
        ElseIf IsMessageBox(f) Then
            Press(f, "")
        End If
    End Sub

    ''' <summary>Calls a private member of a form, as its own code does.</summary>
    Protected Shared Function CallPrivate(ByVal target As Object, ByVal sName As String, ParamArray args() As Object) As Object
        Return target.GetType.GetMethod(sName, BindingFlags.NonPublic Or BindingFlags.Instance).Invoke(target, args)
    End Function

    Protected Shared Function ReadPrivate(ByVal target As Object, ByVal sName As String) As Object
        Return target.GetType.GetField(sName, BindingFlags.NonPublic Or BindingFlags.Instance).GetValue(target)
    End Function

    ''' <summary>Types into the active control as a user would; needs a window manager.</summary>
    Protected Shared Sub Type(ByVal frm As Form, ByVal sKeys As String)
        frm.Activate()
        Application.DoEvents()
        SendKeys.SendWait(sKeys)
        Application.DoEvents()
    End Sub
End Class
