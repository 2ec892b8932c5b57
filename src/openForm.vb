Public Class openForm
    Inherits System.Windows.Forms.Form
End Class
