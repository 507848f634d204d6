Partial Public Class frmPP

    Inherits System.Windows.Forms.Form



End Class
