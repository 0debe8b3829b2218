<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmAbout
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
        Me.components = New System.ComponentModel.Container()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmAbout))
        Me.XtraTabControl1 = New DevExpress.XtraTab.XtraTabControl
        Me.XtraTabPage1 = New DevExpress.XtraTab.XtraTabPage
        Me.HyperLinkEdit2 = New DevExpress.XtraEditors.HyperLinkEdit
        Me.lbCaption2 = New DevExpress.XtraEditors.LabelControl
        Me.lblCopyright = New DevExpress.XtraEditors.LabelControl
        Me.lblApplicationTitle = New DevExpress.XtraEditors.LabelControl
        Me.PictureBox1 = New System.Windows.Forms.PictureBox
        Me.XtraTabPage2 = New DevExpress.XtraTab.XtraTabPage
        Me.txtRegistrationKey = New DevExpress.XtraEditors.TextEdit
        Me.txtRegisteredTo = New DevExpress.XtraEditors.TextEdit
        Me.lblRegistration = New DevExpress.XtraEditors.LabelControl
        Me.lblRegisteredTo = New DevExpress.XtraEditors.LabelControl
        Me.PanelControl1 = New DevExpress.XtraEditors.PanelControl
        Me.butClose = New DevExpress.XtraEditors.SimpleButton
        Me.butPurchase = New DevExpress.XtraEditors.SimpleButton
        Me.Timer1 = New System.Windows.Forms.Timer(Me.components)
        CType(Me.XtraTabControl1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.XtraTabControl1.SuspendLayout()
        Me.XtraTabPage1.SuspendLayout()
        CType(Me.HyperLinkEdit2.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.PictureBox1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.XtraTabPage2.SuspendLayout()
        CType(Me.txtRegistrationKey.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.txtRegisteredTo.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.PanelControl1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.PanelControl1.SuspendLayout()
        Me.SuspendLayout()
        '
        'XtraTabControl1
        '
        Me.XtraTabControl1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.XtraTabControl1.Location = New System.Drawing.Point(0, 0)
        Me.XtraTabControl1.LookAndFeel.SkinName = "Lilian"
        Me.XtraTabControl1.LookAndFeel.UseDefaultLookAndFeel = False
        Me.XtraTabControl1.Name = "XtraTabControl1"
        Me.XtraTabControl1.SelectedTabPage = Me.XtraTabPage1
        Me.XtraTabControl1.Size = New System.Drawing.Size(292, 142)
        Me.XtraTabControl1.TabIndex = 6
        Me.XtraTabControl1.TabPages.AddRange(New DevExpress.XtraTab.XtraTabPage() {Me.XtraTabPage1, Me.XtraTabPage2})
        '
        'XtraTabPage1
        '
        Me.XtraTabPage1.Controls.Add(Me.HyperLinkEdit2)
        Me.XtraTabPage1.Controls.Add(Me.lbCaption2)
        Me.XtraTabPage1.Controls.Add(Me.lblCopyright)
        Me.XtraTabPage1.Controls.Add(Me.lblApplicationTitle)
        Me.XtraTabPage1.Controls.Add(Me.PictureBox1)
        Me.XtraTabPage1.Name = "XtraTabPage1"
        Me.XtraTabPage1.Size = New System.Drawing.Size(283, 112)
        Me.XtraTabPage1.Text = "About Application"
        '
        'HyperLinkEdit2
        '
        Me.HyperLinkEdit2.EditValue = "http://www.elravio.com/"
        Me.HyperLinkEdit2.Location = New System.Drawing.Point(72, 82)
        Me.HyperLinkEdit2.Name = "HyperLinkEdit2"
        Me.HyperLinkEdit2.Properties.Appearance.BackColor = System.Drawing.Color.Transparent
        Me.HyperLinkEdit2.Properties.Appearance.ForeColor = System.Drawing.Color.MidnightBlue
        Me.HyperLinkEdit2.Properties.Appearance.Options.UseBackColor = True
        Me.HyperLinkEdit2.Properties.Appearance.Options.UseForeColor = True
        Me.HyperLinkEdit2.Properties.BorderStyle = DevExpress.XtraEditors.Controls.BorderStyles.NoBorder
        Me.HyperLinkEdit2.Size = New System.Drawing.Size(144, 18)
        Me.HyperLinkEdit2.TabIndex = 15
        '
        'lbCaption2
        '
        Me.lbCaption2.Appearance.ForeColor = System.Drawing.Color.Black
        Me.lbCaption2.Appearance.Options.UseForeColor = True
        Me.lbCaption2.Location = New System.Drawing.Point(74, 63)
        Me.lbCaption2.Name = "lbCaption2"
        Me.lbCaption2.Size = New System.Drawing.Size(170, 13)
        Me.lbCaption2.TabIndex = 14
        Me.lbCaption2.Text = "An Application by Elravio Software"
        '
        'lblCopyright
        '
        Me.lblCopyright.Appearance.ForeColor = System.Drawing.Color.Black
        Me.lblCopyright.Appearance.Options.UseForeColor = True
        Me.lblCopyright.Location = New System.Drawing.Point(74, 44)
        Me.lblCopyright.Name = "lblCopyright"
        Me.lblCopyright.Size = New System.Drawing.Size(92, 13)
        Me.lblCopyright.TabIndex = 11
        Me.lblCopyright.Text = "Copyright Message"
        '
        'lblApplicationTitle
        '
        Me.lblApplicationTitle.Appearance.Font = New System.Drawing.Font("Tahoma", 14.0!, System.Drawing.FontStyle.Bold)
        Me.lblApplicationTitle.Appearance.ForeColor = System.Drawing.Color.MidnightBlue
        Me.lblApplicationTitle.Appearance.Options.UseFont = True
        Me.lblApplicationTitle.Appearance.Options.UseForeColor = True
        Me.lblApplicationTitle.Location = New System.Drawing.Point(72, 12)
        Me.lblApplicationTitle.Name = "lblApplicationTitle"
        Me.lblApplicationTitle.Size = New System.Drawing.Size(172, 23)
        Me.lblApplicationTitle.TabIndex = 0
        Me.lblApplicationTitle.Text = "zenPassword v1.0"
        '
        'PictureBox1
        '
        Me.PictureBox1.Image = CType(resources.GetObject("PictureBox1.Image"), System.Drawing.Image)
        Me.PictureBox1.Location = New System.Drawing.Point(9, 12)
        Me.PictureBox1.Name = "PictureBox1"
        Me.PictureBox1.Size = New System.Drawing.Size(48, 48)
        Me.PictureBox1.TabIndex = 4
        Me.PictureBox1.TabStop = False
        '
        'XtraTabPage2
        '
        Me.XtraTabPage2.Controls.Add(Me.txtRegistrationKey)
        Me.XtraTabPage2.Controls.Add(Me.txtRegisteredTo)
        Me.XtraTabPage2.Controls.Add(Me.lblRegistration)
        Me.XtraTabPage2.Controls.Add(Me.lblRegisteredTo)
        Me.XtraTabPage2.Name = "XtraTabPage2"
        Me.XtraTabPage2.Size = New System.Drawing.Size(283, 112)
        Me.XtraTabPage2.Text = "Registration Info"
        '
        'txtRegistrationKey
        '
        Me.txtRegistrationKey.EditValue = ""
        Me.txtRegistrationKey.Location = New System.Drawing.Point(8, 73)
        Me.txtRegistrationKey.Name = "txtRegistrationKey"
        Me.txtRegistrationKey.Properties.ReadOnly = True
        Me.txtRegistrationKey.Size = New System.Drawing.Size(255, 20)
        Me.txtRegistrationKey.TabIndex = 3
        '
        'txtRegisteredTo
        '
        Me.txtRegisteredTo.EditValue = ""
        Me.txtRegisteredTo.Location = New System.Drawing.Point(9, 25)
        Me.txtRegisteredTo.Name = "txtRegisteredTo"
        Me.txtRegisteredTo.Properties.ReadOnly = True
        Me.txtRegisteredTo.Size = New System.Drawing.Size(254, 20)
        Me.txtRegisteredTo.TabIndex = 2
        '
        'lblRegistration
        '
        Me.lblRegistration.Location = New System.Drawing.Point(9, 54)
        Me.lblRegistration.Name = "lblRegistration"
        Me.lblRegistration.Size = New System.Drawing.Size(83, 13)
        Me.lblRegistration.TabIndex = 1
        Me.lblRegistration.Text = "Registration Key:"
        '
        'lblRegisteredTo
        '
        Me.lblRegisteredTo.Location = New System.Drawing.Point(9, 5)
        Me.lblRegisteredTo.Name = "lblRegisteredTo"
        Me.lblRegisteredTo.Size = New System.Drawing.Size(71, 13)
        Me.lblRegisteredTo.TabIndex = 0
        Me.lblRegisteredTo.Text = "Registered To:"
        '
        'PanelControl1
        '
        Me.PanelControl1.Appearance.BackColor = System.Drawing.Color.Transparent
        Me.PanelControl1.Appearance.ForeColor = System.Drawing.Color.Transparent
        Me.PanelControl1.Appearance.Options.UseBackColor = True
        Me.PanelControl1.Appearance.Options.UseForeColor = True
        Me.PanelControl1.Controls.Add(Me.butClose)
        Me.PanelControl1.Controls.Add(Me.butPurchase)
        Me.PanelControl1.Dock = System.Windows.Forms.DockStyle.Bottom
        Me.PanelControl1.Location = New System.Drawing.Point(0, 142)
        Me.PanelControl1.LookAndFeel.SkinName = "Money Twins"
        Me.PanelControl1.Name = "PanelControl1"
        Me.PanelControl1.Size = New System.Drawing.Size(292, 37)
        Me.PanelControl1.TabIndex = 7
        '
        'butClose
        '
        Me.butClose.Location = New System.Drawing.Point(200, 6)
        Me.butClose.Name = "butClose"
        Me.butClose.Size = New System.Drawing.Size(80, 23)
        Me.butClose.TabIndex = 1
        Me.butClose.Text = "Close"
        '
        'butPurchase
        '
        Me.butPurchase.Location = New System.Drawing.Point(114, 6)
        Me.butPurchase.Name = "butPurchase"
        Me.butPurchase.Size = New System.Drawing.Size(80, 23)
        Me.butPurchase.TabIndex = 0
        Me.butPurchase.Text = "Purchase"
        '
        'Timer1
        '
        Me.Timer1.Interval = 1000
        '
        'frmAbout
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(292, 179)
        Me.ControlBox = False
        Me.Controls.Add(Me.XtraTabControl1)
        Me.Controls.Add(Me.PanelControl1)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.LookAndFeel.SkinName = "Lilian"
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "frmAbout"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
        Me.Text = "About"
        CType(Me.XtraTabControl1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.XtraTabControl1.ResumeLayout(False)
        Me.XtraTabPage1.ResumeLayout(False)
        Me.XtraTabPage1.PerformLayout()
        CType(Me.HyperLinkEdit2.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.PictureBox1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.XtraTabPage2.ResumeLayout(False)
        Me.XtraTabPage2.PerformLayout()
        CType(Me.txtRegistrationKey.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.txtRegisteredTo.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.PanelControl1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.PanelControl1.ResumeLayout(False)
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents XtraTabControl1 As DevExpress.XtraTab.XtraTabControl
    Friend WithEvents XtraTabPage1 As DevExpress.XtraTab.XtraTabPage
    Friend WithEvents XtraTabPage2 As DevExpress.XtraTab.XtraTabPage
    Friend WithEvents PanelControl1 As DevExpress.XtraEditors.PanelControl
    Friend WithEvents txtRegistrationKey As DevExpress.XtraEditors.TextEdit
    Friend WithEvents txtRegisteredTo As DevExpress.XtraEditors.TextEdit
    Friend WithEvents lblRegistration As DevExpress.XtraEditors.LabelControl
    Friend WithEvents lblRegisteredTo As DevExpress.XtraEditors.LabelControl
    Friend WithEvents Timer1 As System.Windows.Forms.Timer
    Friend WithEvents butClose As DevExpress.XtraEditors.SimpleButton
    Friend WithEvents butPurchase As DevExpress.XtraEditors.SimpleButton
    Friend WithEvents lblCopyright As DevExpress.XtraEditors.LabelControl
    Friend WithEvents lblApplicationTitle As DevExpress.XtraEditors.LabelControl
    Friend WithEvents PictureBox1 As System.Windows.Forms.PictureBox
    Friend WithEvents HyperLinkEdit2 As DevExpress.XtraEditors.HyperLinkEdit
    Friend WithEvents lbCaption2 As DevExpress.XtraEditors.LabelControl

End Class
