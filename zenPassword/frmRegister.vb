' Lets the user enter a licence key and name, prefilled from My.Settings, and checks the key with
' elravio.zenPassword.IsValidKey. A valid key saves both fields, marks the registration valid and
' closes the form; an invalid key clears both boxes.
Imports elravio

Public Class frmRegister

    Private Sub frmRegister_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        txtLicenceKey.Text = My.Settings.RegistrationKey
        txtRegisteredTo.Text = My.Settings.RegisteredTo
        ' Starting on this page leaves the register button enabled, since the page-change handler
        ' disables it only at index 1.
        Me.XtraTabControl1.SelectedTabPage = XtraTabPage1
    End Sub

    Private Sub XtraTabControl1_SelectedPageChanged(ByVal sender As Object, ByVal e As DevExpress.XtraTab.TabPageChangedEventArgs) Handles XtraTabControl1.SelectedPageChanged

        If XtraTabControl1.SelectedTabPageIndex = 1 Then
            butRegister.Enabled = False
        Else
            butRegister.Enabled = True
        End If

    End Sub

    Private Sub butRegister_Click_1(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles butRegister.Click
        Me.Cursor = Cursors.WaitCursor

        ' Qualified with elravio because inside the zenPassword namespace the bare name would
        ' resolve to this namespace.
        Dim g As New elravio.zenPassword

        ' Only the key is checked; the name is saved as typed, even if it is empty.
        If g.IsValidKey(txtLicenceKey.Text) Then
            My.Settings.RegisteredTo = txtRegisteredTo.Text
            My.Settings.RegistrationKey = txtLicenceKey.Text
            My.Settings.RegistrationValid = True
            ' The saved values are what the Load handler shows the next time the form opens.
            My.Settings.Save()

            DevExpress.XtraEditors.XtraMessageBox.Show("The registration details were saved. Thank you for your support!", "Key Successfuly Registered", MessageBoxButtons.OK, MessageBoxIcon.Information)
            Me.Close()
        Else
            DevExpress.XtraEditors.XtraMessageBox.Show("The specified key was not valid.", "Invalid Registration Key", MessageBoxButtons.OK, MessageBoxIcon.Warning)
            txtLicenceKey.Text = ""
            txtRegisteredTo.Text = ""
        End If

        ' This line runs after both branches, so the wait cursor is reset even when the key is
        ' rejected.
        Me.Cursor = Cursors.Default
    End Sub

    Private Sub butCancel_Click_1(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles butCancel.Click
        Me.Close()
    End Sub

End Class
