<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class CertificatePicker
	Inherits System.Windows.Forms.Form

	'Form overrides dispose to clean up the component list.
	<System.Diagnostics.DebuggerNonUserCode()> _
	Protected Overrides Sub Dispose(ByVal disposing As Boolean)
		Try
			If disposing AndAlso components IsNot Nothing Then
				components.Dispose()
			End If
		Finally
			MyBase.Dispose(disposing)
		End Try
	End Sub

	'Required by the Windows Form Designer
	Private components As System.ComponentModel.IContainer

	'NOTE: The following procedure is required by the Windows Form Designer
	'It can be modified using the Windows Form Designer.  
	'Do not modify it using the code editor.
	<System.Diagnostics.DebuggerStepThrough()> _
	Private Sub InitializeComponent()
		Me.BtnOk = New System.Windows.Forms.Button()
		Me.BtnCancel = New System.Windows.Forms.Button()
		Me.DgCerts = New System.Windows.Forms.DataGridView()
		Me.Label1 = New System.Windows.Forms.Label()
		CType(Me.DgCerts, System.ComponentModel.ISupportInitialize).BeginInit()
		Me.SuspendLayout()
		'
		'BtnOk
		'
		Me.BtnOk.Location = New System.Drawing.Point(538, 255)
		Me.BtnOk.Name = "BtnOk"
		Me.BtnOk.Size = New System.Drawing.Size(75, 23)
		Me.BtnOk.TabIndex = 0
		Me.BtnOk.Text = "Ok"
		Me.BtnOk.UseVisualStyleBackColor = True
		'
		'BtnCancel
		'
		Me.BtnCancel.Location = New System.Drawing.Point(457, 255)
		Me.BtnCancel.Name = "BtnCancel"
		Me.BtnCancel.Size = New System.Drawing.Size(75, 23)
		Me.BtnCancel.TabIndex = 1
		Me.BtnCancel.Text = "Cancelar"
		Me.BtnCancel.UseVisualStyleBackColor = True
		'
		'DgCerts
		'
		Me.DgCerts.AllowUserToAddRows = False
		Me.DgCerts.AllowUserToDeleteRows = False
		Me.DgCerts.AllowUserToResizeRows = False
		Me.DgCerts.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
		Me.DgCerts.Location = New System.Drawing.Point(12, 25)
		Me.DgCerts.Name = "DgCerts"
		Me.DgCerts.ReadOnly = True
		Me.DgCerts.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.FullRowSelect
		Me.DgCerts.Size = New System.Drawing.Size(598, 224)
		Me.DgCerts.TabIndex = 2
		'
		'Label1
		'
		Me.Label1.AutoSize = True
		Me.Label1.Location = New System.Drawing.Point(12, 7)
		Me.Label1.Name = "Label1"
		Me.Label1.Size = New System.Drawing.Size(308, 13)
		Me.Label1.TabIndex = 3
		Me.Label1.Text = "Selecione um certificado da lista e pressione OK para continuar."
		'
		'CertificatePicker
		'
		Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
		Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
		Me.ClientSize = New System.Drawing.Size(625, 288)
		Me.Controls.Add(Me.Label1)
		Me.Controls.Add(Me.DgCerts)
		Me.Controls.Add(Me.BtnCancel)
		Me.Controls.Add(Me.BtnOk)
		Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedSingle
		Me.MaximizeBox = False
		Me.MinimizeBox = False
		Me.Name = "CertificatePicker"
		Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
		Me.Text = "Escolhendo um Certificado"
		CType(Me.DgCerts, System.ComponentModel.ISupportInitialize).EndInit()
		Me.ResumeLayout(False)
		Me.PerformLayout()

	End Sub
	Friend WithEvents BtnOk As System.Windows.Forms.Button
	Friend WithEvents BtnCancel As System.Windows.Forms.Button
	Friend WithEvents DgCerts As System.Windows.Forms.DataGridView
	Friend WithEvents Label1 As System.Windows.Forms.Label
End Class
