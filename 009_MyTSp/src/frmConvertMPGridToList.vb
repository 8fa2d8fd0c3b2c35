''' <summary>
''' Hosts one conversion user control. The constructor stores the mode integer and sets the title: 0
''' gives "Convert Grid to List" and any other value gives "Convert List to List". On load the
''' control is built with the same mode and docked to fill the form. Assigning the event-bound field
''' connects the handlers, so either the cancel or the finish event closes the form.
''' </summary>
Public Class frmConvertMPGridToList
    Private cgtl_type As Integer = 0

    Public Sub New(ByVal p_cgtl_type As Integer)

        ' This call is required by the designer.
        InitializeComponent()

        ' Add any initialization after the InitializeComponent() call.
        cgtl_type = p_cgtl_type
        If (cgtl_type = 0) Then
            Me.Text = " Convert Grid to List"
        Else
            Me.Text = " Convert List to List"
        End If

    End Sub

    Private Sub frmConvertMPGridToList_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        ucConvertMPGridToList1 = New ucConvertMPGridToList(cgtl_type)
        ucConvertMPGridToList1.Dock = DockStyle.Fill
        Me.Controls.Add(ucConvertMPGridToList1)
    End Sub

    Private Sub ucConvertMPGridToList1_OnCloseCancel() Handles ucConvertMPGridToList1.OnCloseCancel
        Me.Close()
    End Sub

    Private Sub ucConvertMPGridToList1_OnCloseFinish() Handles ucConvertMPGridToList1.OnCloseFinish
        Me.Close()
    End Sub
End Class
