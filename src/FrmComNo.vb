Public Class FrmComNo
    Inherits System.Windows.Forms.Form
End Class
