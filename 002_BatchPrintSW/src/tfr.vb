Public Class tfr
    Inherits System.Windows.Forms.Form
End Class
