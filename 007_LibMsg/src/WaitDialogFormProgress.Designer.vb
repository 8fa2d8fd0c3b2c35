Imports DevExpress.XtraEditors

Partial Class WaitDialogFormProgress
	Inherits XtraForm

	Private pic As PictureBox
	Private ProgressBarControl1 As ProgressBarControl

End Class
