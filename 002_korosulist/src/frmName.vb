Public Class frmName

End Class
