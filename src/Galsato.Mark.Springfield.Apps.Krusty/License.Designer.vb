Partial Class License
	Inherits System.Windows.Forms.Form

	'Form reemplaza a Dispose para limpiar la lista de componentes.
	Protected Overrides Sub Dispose(ByVal disposing As Boolean)
		If disposing AndAlso components IsNot Nothing Then
			components.Dispose()
		End If
		MyBase.Dispose(disposing)
	End Sub

	'Requerido por el Diseñador de Windows Forms
	Private components As System.ComponentModel.IContainer
	Friend WithEvents groupBox1 As System.Windows.Forms.GroupBox
	Friend WithEvents label6 As System.Windows.Forms.Label
	Friend WithEvents label5 As System.Windows.Forms.Label
	Friend WithEvents label3 As System.Windows.Forms.Label
	Friend WithEvents lnkWebsite As System.Windows.Forms.LinkLabel
	Friend WithEvents btnBuy As System.Windows.Forms.Button
	Friend WithEvents btnClose As System.Windows.Forms.Button
	Friend WithEvents label2 As System.Windows.Forms.Label
	Friend WithEvents lblMessage As System.Windows.Forms.Label
	Friend WithEvents lblThankYou As System.Windows.Forms.Label
	Friend WithEvents btnRegister As System.Windows.Forms.Button
	Friend WithEvents piciGadget As System.Windows.Forms.PictureBox
	Friend WithEvents mtbLicenseKey As System.Windows.Forms.MaskedTextBox
	Friend WithEvents picBackupPlus As System.Windows.Forms.PictureBox
	'NOTE: The following procedure is required by the Windows Form Designer
	'It can be modified using the Windows Form Designer.  
	'Do not modify it using the code editor.
	<System.Diagnostics.DebuggerStepThrough()> _
	Private Sub InitializeComponent()
		Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(License))
		Me.groupBox1 = New System.Windows.Forms.GroupBox
		Me.label6 = New System.Windows.Forms.Label
		Me.label5 = New System.Windows.Forms.Label
		Me.label3 = New System.Windows.Forms.Label
		Me.lnkWebsite = New System.Windows.Forms.LinkLabel
		Me.btnBuy = New System.Windows.Forms.Button
		Me.btnClose = New System.Windows.Forms.Button
		Me.label2 = New System.Windows.Forms.Label
		Me.lblMessage = New System.Windows.Forms.Label
		Me.lblThankYou = New System.Windows.Forms.Label
		Me.piciGadget = New System.Windows.Forms.PictureBox
		Me.btnRegister = New System.Windows.Forms.Button
		Me.picBackupPlus = New System.Windows.Forms.PictureBox
		Me.mtbLicenseKey = New System.Windows.Forms.MaskedTextBox
		Me.groupBox1.SuspendLayout()
		CType(Me.piciGadget, System.ComponentModel.ISupportInitialize).BeginInit()
		CType(Me.picBackupPlus, System.ComponentModel.ISupportInitialize).BeginInit()
		Me.SuspendLayout()
		'
		'groupBox1
		'
		Me.groupBox1.Controls.Add(Me.label6)
		Me.groupBox1.Controls.Add(Me.label5)
		Me.groupBox1.Controls.Add(Me.label3)
		Me.groupBox1.FlatStyle = System.Windows.Forms.FlatStyle.System
		resources.ApplyResources(Me.groupBox1, "groupBox1")
		Me.groupBox1.Name = "groupBox1"
		Me.groupBox1.TabStop = False
		'
		'label6
		'
		resources.ApplyResources(Me.label6, "label6")
		Me.label6.Name = "label6"
		'
		'label5
		'
		resources.ApplyResources(Me.label5, "label5")
		Me.label5.Name = "label5"
		'
		'label3
		'
		resources.ApplyResources(Me.label3, "label3")
		Me.label3.Name = "label3"
		'
		'lnkWebsite
		'
		resources.ApplyResources(Me.lnkWebsite, "lnkWebsite")
		Me.lnkWebsite.Name = "lnkWebsite"
		Me.lnkWebsite.TabStop = True
		'
		'btnBuy
		'
		resources.ApplyResources(Me.btnBuy, "btnBuy")
		Me.btnBuy.Name = "btnBuy"
		'
		'btnClose
		'
		resources.ApplyResources(Me.btnClose, "btnClose")
		Me.btnClose.Name = "btnClose"
		'
		'label2
		'
		resources.ApplyResources(Me.label2, "label2")
		Me.label2.Name = "label2"
		'
		'lblMessage
		'
		resources.ApplyResources(Me.lblMessage, "lblMessage")
		Me.lblMessage.Name = "lblMessage"
		'
		'lblThankYou
		'
		resources.ApplyResources(Me.lblThankYou, "lblThankYou")
		Me.lblThankYou.Name = "lblThankYou"
		'
		'piciGadget
		'
		resources.ApplyResources(Me.piciGadget, "piciGadget")
		Me.piciGadget.Name = "piciGadget"
		Me.piciGadget.TabStop = False
		'
		'btnRegister
		'
		resources.ApplyResources(Me.btnRegister, "btnRegister")
		Me.btnRegister.Name = "btnRegister"
		'
		'picBackupPlus
		'
		Me.picBackupPlus.BackColor = System.Drawing.Color.Transparent
		resources.ApplyResources(Me.picBackupPlus, "picBackupPlus")
		Me.picBackupPlus.Name = "picBackupPlus"
		Me.picBackupPlus.TabStop = False
		'
		'mtbLicenseKey
		'
		Me.mtbLicenseKey.AsciiOnly = True
		resources.ApplyResources(Me.mtbLicenseKey, "mtbLicenseKey")
		Me.mtbLicenseKey.Name = "mtbLicenseKey"
		'
		'License
		'
		resources.ApplyResources(Me, "$this")
		Me.Controls.Add(Me.mtbLicenseKey)
		Me.Controls.Add(Me.picBackupPlus)
		Me.Controls.Add(Me.groupBox1)
		Me.Controls.Add(Me.btnBuy)
		Me.Controls.Add(Me.lnkWebsite)
		Me.Controls.Add(Me.btnClose)
		Me.Controls.Add(Me.label2)
		Me.Controls.Add(Me.lblMessage)
		Me.Controls.Add(Me.lblThankYou)
		Me.Controls.Add(Me.piciGadget)
		Me.Controls.Add(Me.btnRegister)
		Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
		Me.MaximizeBox = False
		Me.MinimizeBox = False
		Me.Name = "License"
		Me.groupBox1.ResumeLayout(False)
		CType(Me.piciGadget, System.ComponentModel.ISupportInitialize).EndInit()
		CType(Me.picBackupPlus, System.ComponentModel.ISupportInitialize).EndInit()
		Me.ResumeLayout(False)
		Me.PerformLayout()

	End Sub

End Class
