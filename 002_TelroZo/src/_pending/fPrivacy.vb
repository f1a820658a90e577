' Temporary compile skeleton: replaced by the real form (fPrivacy.vb and fPrivacy.Designer.vb).
Public Class fPrivacy
    Inherits System.Windows.Forms.Form
End Class
