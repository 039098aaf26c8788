''' <summary>
''' On load, shows config.UseBlackleInsteadOfGoogle in a check box. Only the OK handler writes the
''' box back and sets DialogResult to OK for the ShowDialog caller.
''' </summary>
Public Class frmConfig

    Private Sub frmConfig_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Me.Load
        chkUseBlackle.Checked = config.UseBlackleInsteadOfGoogle
    End Sub

    Private Sub cmdOK_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdOK.Click
        config.UseBlackleInsteadOfGoogle = chkUseBlackle.Checked
        Me.DialogResult = System.Windows.Forms.DialogResult.OK
    End Sub
End Class
