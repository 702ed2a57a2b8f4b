Partial Class frmMailServers
    Inherits DevExpress.XtraEditors.XtraForm

End Class
