Partial Class frmWorkerCtrl
    Inherits DevExpress.XtraEditors.XtraForm

End Class
