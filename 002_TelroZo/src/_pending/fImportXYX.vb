' Temporary compile skeleton: replaced by the real form (fImportXYX.vb and fImportXYX.Designer.vb).
Public Class fImportXYX
    Inherits System.Windows.Forms.Form
End Class
