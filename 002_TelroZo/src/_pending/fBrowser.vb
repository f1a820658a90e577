' Temporary compile skeleton: replaced by the real form (fBrowser.vb and fBrowser.Designer.vb).
Public Class fBrowser
    Inherits System.Windows.Forms.Form
End Class
