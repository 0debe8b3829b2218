<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmMasterPassword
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
    Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmMasterPassword))
    Me.lblMasterPassword = New DevExpress.XtraEditors.LabelControl
    Me.txtMasterPassword = New DevExpress.XtraEditors.TextEdit
    Me.lblConfirmPassword = New DevExpress.XtraEditors.LabelControl
    Me.txtConfirmPassword = New DevExpress.XtraEditors.TextEdit
    Me.butOK = New DevExpress.XtraEditors.SimpleButton
    Me.butCancel = New DevExpress.XtraEditors.SimpleButton
    CType(Me.txtMasterPassword.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
    CType(Me.txtConfirmPassword.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
    Me.SuspendLayout()
    '
    'lblMasterPassword
    '
    Me.lblMasterPassword.Location = New System.Drawing.Point(12, 12)
    Me.lblMasterPassword.Name = "lblMasterPassword"
    Me.lblMasterPassword.Text = "New Master Password:"
    '
    'txtMasterPassword
    '
    Me.txtMasterPassword.Location = New System.Drawing.Point(12, 31)
    Me.txtMasterPassword.Name = "txtMasterPassword"
    Me.txtMasterPassword.Properties.PasswordChar = Global.Microsoft.VisualBasic.ChrW(42)
    Me.txtMasterPassword.Size = New System.Drawing.Size(271, 20)
    Me.txtMasterPassword.TabIndex = 0
    '
    'lblConfirmPassword
    '
    Me.lblConfirmPassword.Location = New System.Drawing.Point(12, 60)
    Me.lblConfirmPassword.Name = "lblConfirmPassword"
    Me.lblConfirmPassword.Text = "Confirm Master Password:"
    '
    'txtConfirmPassword
    '
    Me.txtConfirmPassword.Location = New System.Drawing.Point(12, 79)
    Me.txtConfirmPassword.Name = "txtConfirmPassword"
    Me.txtConfirmPassword.Properties.PasswordChar = Global.Microsoft.VisualBasic.ChrW(42)
    Me.txtConfirmPassword.Size = New System.Drawing.Size(271, 20)
    Me.txtConfirmPassword.TabIndex = 1
    '
    'butOK
    '
    Me.butOK.Location = New System.Drawing.Point(127, 114)
    Me.butOK.Name = "butOK"
    Me.butOK.Size = New System.Drawing.Size(75, 23)
    Me.butOK.TabIndex = 2
    Me.butOK.Text = "OK"
    '
    'butCancel
    '
    Me.butCancel.Location = New System.Drawing.Point(208, 114)
    Me.butCancel.Name = "butCancel"
    Me.butCancel.Size = New System.Drawing.Size(75, 23)
    Me.butCancel.TabIndex = 3
    Me.butCancel.Text = "Cancel"
    '
    'frmMasterPassword
    '
    Me.AcceptButton = Me.butOK
    Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
    Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
    Me.CancelButton = Me.butCancel
    Me.ClientSize = New System.Drawing.Size(298, 150)
    Me.ControlBox = False
    Me.Controls.Add(Me.butCancel)
    Me.Controls.Add(Me.butOK)
    Me.Controls.Add(Me.txtConfirmPassword)
    Me.Controls.Add(Me.lblConfirmPassword)
    Me.Controls.Add(Me.txtMasterPassword)
    Me.Controls.Add(Me.lblMasterPassword)
    Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
    Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
    Me.Name = "frmMasterPassword"
    Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
    Me.Text = "Maintain Master Password"
    CType(Me.txtMasterPassword.Properties, System.ComponentModel.ISupportInitialize).EndInit()
    CType(Me.txtConfirmPassword.Properties, System.ComponentModel.ISupportInitialize).EndInit()
    Me.ResumeLayout(False)
    Me.PerformLayout()

  End Sub
  Friend WithEvents lblMasterPassword As DevExpress.XtraEditors.LabelControl
  Friend WithEvents txtMasterPassword As DevExpress.XtraEditors.TextEdit
  Friend WithEvents lblConfirmPassword As DevExpress.XtraEditors.LabelControl
  Friend WithEvents txtConfirmPassword As DevExpress.XtraEditors.TextEdit
  Friend WithEvents butOK As DevExpress.XtraEditors.SimpleButton
  Friend WithEvents butCancel As DevExpress.XtraEditors.SimpleButton
End Class
