Partial Class frmMain
    Inherits DevExpress.XtraEditors.XtraForm

    Private WithEvents cmdBrowserBack As DevExpress.XtraEditors.SimpleButton

End Class
