Partial Public Class Trig4_form
    Inherits System.Windows.Forms.Form

End Class
