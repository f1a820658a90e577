' Temporary compile skeleton: replaced by the real form (fYearFormat.vb and fYearFormat.Designer.vb).
Public Class fYearFormat
    Inherits System.Windows.Forms.Form
End Class
