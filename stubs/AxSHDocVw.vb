' Stand-in for Internet Explorer's WebBrowser ActiveX control, which cannot be had here:
' a plain control, as the form only sizes it.
Namespace AxSHDocVw
    Public Class AxWebBrowser
        Inherits System.Windows.Forms.Control
    End Class
End Namespace
