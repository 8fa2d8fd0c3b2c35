Partial Class ucMediaPlan
    Inherits DevExpress.XtraEditors.XtraUserControl

    Friend WithEvents UcSelectAdvertiser As MyTSpLibObj.ucSelect01
    Friend WithEvents UcSelectChannel As MyTSpLibObj.ucSelect01
    Friend WithEvents LabelControl5 As DevExpress.XtraEditors.LabelControl
    Friend WithEvents lblChannel As DevExpress.XtraEditors.LabelControl
    Friend WithEvents UcSelectCampaign As MyTSpLibObj.ucSelect01
    Friend WithEvents GridColumn28 As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents GridColumn_EditSpot As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents riEditSpots As DevExpress.XtraEditors.Repository.RepositoryItemButtonEdit
    Friend WithEvents riEditbroadcast_id As DevExpress.XtraEditors.Repository.RepositoryItemButtonEdit
    Friend WithEvents GridColumn38 As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents GridColumn39 As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents BarDockControl3 As DevExpress.XtraBars.BarDockControl
    Friend WithEvents BarManager2 As DevExpress.XtraBars.BarManager
    Friend WithEvents Bar4 As DevExpress.XtraBars.Bar
    Friend WithEvents barDeleteSelected As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents barImportMP As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents Bar5 As DevExpress.XtraBars.Bar
    Friend WithEvents BarDockControl1 As DevExpress.XtraBars.BarDockControl
    Friend WithEvents BarDockControl2 As DevExpress.XtraBars.BarDockControl
    Friend WithEvents BarDockControl4 As DevExpress.XtraBars.BarDockControl
    Friend WithEvents PopupControlContainerDeleteBetween As DevExpress.XtraBars.PopupControlContainer
    Friend WithEvents barDeleteBetween As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents LabelControl2 As DevExpress.XtraEditors.LabelControl
    Friend WithEvents LabelControl1 As DevExpress.XtraEditors.LabelControl
    Friend WithEvents cmdCancelDeleteBetween As DevExpress.XtraEditors.SimpleButton
    Friend WithEvents cmdDeleteBetween As DevExpress.XtraEditors.SimpleButton
    Friend WithEvents txtDeleteFrom As DevExpress.XtraEditors.DateEdit
    Friend WithEvents txtDeleteTo As DevExpress.XtraEditors.DateEdit
    Friend WithEvents barSetFieldValues As DevExpress.XtraBars.BarSubItem
    Friend WithEvents bar_choosebreak_ON As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents bar_choosebreak_Off As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents bar_solospot_ON As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents bar_solospot_Off As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents bar_splitscreen_ON As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents bar_splitscreen_Off As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents bar_graphicinsertion_ON As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents bar_graphicinsertion_Off As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents bar_nonpremiumprog_ON As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents bar_nonpremiumprog_Off As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents bar_PiB As DevExpress.XtraBars.BarEditItem
    Friend WithEvents bar_tail_ON As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents bar_tail_Off As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents bar_TailNotes As DevExpress.XtraBars.BarEditItem
    Friend WithEvents bar_Notes As DevExpress.XtraBars.BarEditItem
    Friend WithEvents ribeText As DevExpress.XtraEditors.Repository.RepositoryItemButtonEdit

End Class
