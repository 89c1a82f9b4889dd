Public Class MDI

    Public Sub New()
        MyBase.New()

        'This call is required by the Windows Form Designer.
        InitializeComponent()

    End Sub

    Private Sub MDI_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Dim flow As New Flow
        flow.MdiParent = Me
        flow.Show()
    End Sub

End Class
