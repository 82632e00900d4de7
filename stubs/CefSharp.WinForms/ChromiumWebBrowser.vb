' Stand-in for CefSharp.WinForms, a Windows-native Chromium browser control that no registry here
' serves. It is a plain Control so that SynoDex builds; nothing creates one.
Public Class ChromiumWebBrowser
    Inherits System.Windows.Forms.Control
End Class
