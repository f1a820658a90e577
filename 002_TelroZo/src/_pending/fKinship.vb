' Temporary compile skeleton: replaced by the real form (fKinship.vb and fKinship.Designer.vb).
Public Class fKinship
    Inherits System.Windows.Forms.Form
End Class
