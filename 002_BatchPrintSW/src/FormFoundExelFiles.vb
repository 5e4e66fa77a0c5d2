Public Class FormFoundExelFiles
    Inherits System.Windows.Forms.Form
End Class
