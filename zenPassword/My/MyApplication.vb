' Handles a repeated launch of the single-instance application by calling ShowMainForm on the
' running main form when it is minimized.
Imports AIEnCryptor
Namespace My

Partial Friend Class MyApplication

    Private Sub MyApplication_StartupNextInstance(ByVal sender As Object, ByVal e As Microsoft.VisualBasic.ApplicationServices.StartupNextInstanceEventArgs) Handles Me.StartupNextInstance
        ' A main form in any other window state gets no call.
        If frmMain.WindowState = FormWindowState.Minimized Then
            frmMain.ShowMainForm()
        End If
    End Sub

End Class

End Namespace
