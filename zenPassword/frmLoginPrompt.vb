''' <summary>
''' Asks for the master password and, if frmMain.CheckPassword accepts it, shows frmMain and closes
''' with DialogResult OK. A wrong entry shows an error and closes with Cancel, so each prompt allows
''' one attempt.
''' </summary>
Public Class frmLoginPrompt

  Private Sub butCancel_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles butCancel.Click
    Me.DialogResult = Windows.Forms.DialogResult.Cancel
    Me.Close()
    Me.Dispose()
  End Sub

  Private Sub butOK_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles butOK.Click
    OKClick()
  End Sub
  ''' <summary>
  ''' Shared by the OK button and the Enter key so both paths give the same outcome.
  ''' </summary>
  Private Sub OKClick()
    If frmMain.CheckPassword(txtMasterPassword.Text) = True Then
      frmMain.Visible = True
      Me.Visible = False
      Me.DialogResult = Windows.Forms.DialogResult.OK
      Me.Dispose()
    Else
      DevExpress.XtraEditors.XtraMessageBox.Show("You entered an incorrect master password", "Password Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
      Me.DialogResult = Windows.Forms.DialogResult.Cancel
      Me.Visible = False
      Me.Dispose()
    End If

  End Sub

  Private Sub txtMasterPassword_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles txtMasterPassword.KeyDown
    ' Enter submits unless the Cancel button has focus.
    If e.KeyCode = Keys.Enter And butCancel.Focused = False Then
      OKClick()
    End If
  End Sub

  Private Sub frmLoginPrompt_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
    Me.Focus()
  End Sub
End Class
