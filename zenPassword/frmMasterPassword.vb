Public Class frmMasterPassword

  Private Sub butCancel_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles butCancel.Click
    Me.DialogResult = Windows.Forms.DialogResult.Cancel
    Me.Close()
    Me.Dispose()
  End Sub

  ''' <summary>
  ''' An empty or unconfirmed password keeps the dialog open; a confirmed one replaces the master
  ''' password in frmMain's DataSet.
  ''' </summary>
  Private Sub butOK_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles butOK.Click
    If txtMasterPassword.Text = "" Then
      DevExpress.XtraEditors.XtraMessageBox.Show("Please enter a master password", "Master Password", MessageBoxButtons.OK, MessageBoxIcon.Warning)
    ElseIf txtMasterPassword.Text <> txtConfirmPassword.Text Then
      DevExpress.XtraEditors.XtraMessageBox.Show("The passwords entered do not match", "Master Password", MessageBoxButtons.OK, MessageBoxIcon.Warning)
    Else
      frmMain.UpdateMasterPasswordDataTable(txtMasterPassword.Text)
      Me.DialogResult = Windows.Forms.DialogResult.OK
      Me.Close()
      Me.Dispose()
    End If
  End Sub

End Class
