' Temporary compile skeleton: replaced by the real form (fAboutBox1.vb and fAboutBox1.Designer.vb).
Public Class fAboutBox1
    Inherits System.Windows.Forms.Form
End Class
