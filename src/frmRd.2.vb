Partial Public Class frmRd

    Inherits System.Windows.Forms.Form

End Class
