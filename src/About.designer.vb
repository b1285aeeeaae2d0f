<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class About
	Inherits System.Windows.Forms.Form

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
		Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(About))
		Me.Label1 = New System.Windows.Forms.Label
		Me.lnkEmail = New System.Windows.Forms.LinkLabel
		Me.lnkWebsite = New System.Windows.Forms.LinkLabel
		Me.Label7 = New System.Windows.Forms.Label
		Me.Label11 = New System.Windows.Forms.Label
		Me.btnClose = New System.Windows.Forms.Button
		Me.SuspendLayout()
		'
		'Label1
		'
		Me.Label1.AutoSize = True
		Me.Label1.Font = New System.Drawing.Font("Times New Roman", 15.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.Label1.Location = New System.Drawing.Point(62, 9)
		Me.Label1.Name = "Label1"
		Me.Label1.Size = New System.Drawing.Size(246, 24)
		Me.Label1.TabIndex = 0
		Me.Label1.Text = "Personal Library Manager"
		'
		'lnkEmail
		'
		Me.lnkEmail.AutoSize = True
		Me.lnkEmail.Location = New System.Drawing.Point(170, 81)
		Me.lnkEmail.Name = "lnkEmail"
		Me.lnkEmail.Size = New System.Drawing.Size(112, 13)
		Me.lnkEmail.TabIndex = 14
		Me.lnkEmail.TabStop = True
		Me.lnkEmail.Text = "support@booktrack.example"
		'
		'lnkWebsite
		'
		Me.lnkWebsite.AutoSize = True
		Me.lnkWebsite.Location = New System.Drawing.Point(170, 103)
		Me.lnkWebsite.Name = "lnkWebsite"
		Me.lnkWebsite.Size = New System.Drawing.Size(124, 13)
		Me.lnkWebsite.TabIndex = 13
		Me.lnkWebsite.TabStop = True
		Me.lnkWebsite.Text = "http://www.booktrack.example"
		'
		'Label7
		'
		Me.Label7.AutoSize = True
		Me.Label7.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.Label7.Location = New System.Drawing.Point(98, 81)
		Me.Label7.Name = "Label7"
		Me.Label7.Size = New System.Drawing.Size(66, 16)
		Me.Label7.TabIndex = 15
		Me.Label7.Text = "Support:"
		'
		'Label11
		'
		Me.Label11.AutoSize = True
		Me.Label11.Font = New System.Drawing.Font("Times New Roman", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.Label11.Location = New System.Drawing.Point(34, 33)
		Me.Label11.Name = "Label11"
		Me.Label11.Size = New System.Drawing.Size(303, 19)
		Me.Label11.TabIndex = 20
		Me.Label11.Text = "A special thanks to Sam Porter for the graphics!"
		'
		'btnClose
		'
		Me.btnClose.Location = New System.Drawing.Point(154, 140)
		Me.btnClose.Name = "btnClose"
		Me.btnClose.Size = New System.Drawing.Size(62, 23)
		Me.btnClose.TabIndex = 21
		Me.btnClose.Text = "OK"
		Me.btnClose.UseVisualStyleBackColor = True
		'
		'About
		'
		Me.AcceptButton = Me.btnClose
		Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
		Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
		Me.ClientSize = New System.Drawing.Size(371, 190)
		Me.Controls.Add(Me.btnClose)
		Me.Controls.Add(Me.Label11)
		Me.Controls.Add(Me.Label7)
		Me.Controls.Add(Me.lnkEmail)
		Me.Controls.Add(Me.lnkWebsite)
		Me.Controls.Add(Me.Label1)
		Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedSingle
		Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
		Me.Name = "About"
		Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
		Me.Text = "About"
		Me.ResumeLayout(False)
		Me.PerformLayout()

	End Sub
	Friend WithEvents Label1 As System.Windows.Forms.Label
	Friend WithEvents lnkEmail As System.Windows.Forms.LinkLabel
	Friend WithEvents lnkWebsite As System.Windows.Forms.LinkLabel
	Friend WithEvents Label7 As System.Windows.Forms.Label
	Friend WithEvents Label11 As System.Windows.Forms.Label
	Friend WithEvents btnClose As System.Windows.Forms.Button
End Class
