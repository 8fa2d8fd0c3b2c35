Namespace MyTSpLibObj
''' <summary>
''' Shows one picture at full size in a window (scroll bars when it is larger than the window).
''' </summary>
Public Class frmViewBitmap
    Inherits DevExpress.XtraEditors.XtraForm

    Public Sub New(ByVal mImage As Image)
        Dim oPanel As New Panel With {.Dock = DockStyle.Fill, .AutoScroll = True}
        Dim oPicture As New PictureBox With {.Image = mImage, .SizeMode = PictureBoxSizeMode.AutoSize}
        oPanel.Controls.Add(oPicture)
        Controls.Add(oPanel)
        Text = "View"
        StartPosition = FormStartPosition.CenterParent
        If mImage IsNot Nothing Then ClientSize = New Size(Math.Min(mImage.Width, 1200), Math.Min(mImage.Height, 900))
    End Sub

End Class
End Namespace
