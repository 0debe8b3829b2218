<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmLoginPrompt
  Inherits DevExpress.XtraEditors.XtraForm

  'Form overrides dispose to clean up the component list.
  <System.Diagnostics.DebuggerNonUserCode()> _
  Protected Overrides Sub Dispose(ByVal disposing As Boolean)
    If disposing AndAlso components IsNot Nothing Then
      components.Dispose()
    End If
    MyBase.Dispose(disposing)
  End Sub

  'Required by the Windows Form Designer
  Private components As System.ComponentModel.IContainer

  'NOTE: The following procedure is required by the Windows Form Designer
  'It can be modified using the Windows Form Designer.  
  'Do not modify it using the code editor.
  <System.Diagnostics.DebuggerStepThrough()> _
  Private Sub InitializeComponent()
    Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmLoginPrompt))
    Me.txtMasterPassword = New DevExpress.XtraEditors.TextEdit
    Me.butOK = New DevExpress.XtraEditors.SimpleButton
    Me.butCancel = New DevExpress.XtraEditors.SimpleButton
    CType(Me.txtMasterPassword.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
    Me.SuspendLayout()
    '
    'txtMasterPassword
    '
    Me.txtMasterPassword.Location = New System.Drawing.Point(12, 12)
    Me.txtMasterPassword.Name = "txtMasterPassword"
    Me.txtMasterPassword.Properties.AllowNullInput = DevExpress.Utils.DefaultBoolean.False
    Me.txtMasterPassword.Properties.PasswordChar = Global.Microsoft.VisualBasic.ChrW(42)
    Me.txtMasterPassword.Size = New System.Drawing.Size(271, 20)
    Me.txtMasterPassword.TabIndex = 0
    '
    'butOK
    '
    Me.butOK.Location = New System.Drawing.Point(127, 47)
    Me.butOK.Name = "butOK"
    Me.butOK.Size = New System.Drawing.Size(75, 23)
    Me.butOK.TabIndex = 1
    Me.butOK.Text = "OK"
    '
    'butCancel
    '
    Me.butCancel.Location = New System.Drawing.Point(208, 47)
    Me.butCancel.Name = "butCancel"
    Me.butCancel.Size = New System.Drawing.Size(75, 23)
    Me.butCancel.TabIndex = 2
    Me.butCancel.Text = "Cancel"
    '
    'frmLoginPrompt
    '
    Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
    Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
    Me.ClientSize = New System.Drawing.Size(298, 83)
    Me.ControlBox = False
    Me.Controls.Add(Me.butCancel)
    Me.Controls.Add(Me.butOK)
    Me.Controls.Add(Me.txtMasterPassword)
    Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
    Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
    Me.Name = "frmLoginPrompt"
    Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
    Me.Text = "Enter Master Password"
    CType(Me.txtMasterPassword.Properties, System.ComponentModel.ISupportInitialize).EndInit()
    Me.ResumeLayout(False)

  End Sub
  Friend WithEvents txtMasterPassword As DevExpress.XtraEditors.TextEdit
  Friend WithEvents butOK As DevExpress.XtraEditors.SimpleButton
  Friend WithEvents butCancel As DevExpress.XtraEditors.SimpleButton
End Class
