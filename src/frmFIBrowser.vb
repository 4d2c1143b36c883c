''' <summary>
''' MDI child of frmFIMain showing one web page; the caller sets WebBrowser1.Url after Show.
''' </summary>
Public Class frmFIBrowser

End Class
