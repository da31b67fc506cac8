Public Class Options
    Inherits System.Windows.Forms.Form
End Class
