Public Class Breaks
    Inherits System.Windows.Forms.Form
End Class
