Public Class frmMapviewer
    Inherits System.Windows.Forms.Form

End Class
