Partial Public Class ucMediaPlanImport
    Inherits DevExpress.XtraEditors.XtraUserControl

End Class
