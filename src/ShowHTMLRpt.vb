''' <summary>
''' The report dialog: both forms put an HTML page into WebBrowser1 and show it modally.
''' </summary>
Public Class ShowHTMLRpt

End Class
