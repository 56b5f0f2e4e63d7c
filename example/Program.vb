''' <summary>
''' Stands in for the ERP's menu: sets the session values that the menu sets after login and opens
''' WMSViewHold. WMS_DSN overrides the connection string.
''' </summary>
Module Program
    Sub Main()
        dsnCompType = "PGSQL"
        dsnCompStr = If(Environment.GetEnvironmentVariable("WMS_DSN"), "Host=127.0.0.1;Port=5432;Username=postgres;Database=wmssample")
        sUserId = "ADMIN"
        sAccess = "1111"
        sBranCode = "1"
        sCompName = "Sample Trading Co."
        scompnameprint = sCompName
        sMenudesc = "WMS Hold/Release Stock"
        sComponentPath = IO.Path.GetDirectoryName(GetType(WMSViewHold).Assembly.Location)
        sEdtdateAlow = 1
        sDTDefaultFMT = "yyyy-MM-dd"
        sDtQuery = "yyyy-MM-dd"
        Application.EnableVisualStyles()
        Application.Run(New WMSViewHold)
    End Sub
End Module
