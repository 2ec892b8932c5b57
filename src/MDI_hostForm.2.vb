Partial Public Class MDI_hostForm
    Inherits System.Windows.Forms.Form

End Class
