Partial Class FormStavZpracovani
    Inherits System.Windows.Forms.Form

	'Form overrides dispose to clean up the component list.
	Protected Overloads Overrides Sub Dispose(ByVal disposing As Boolean)
		If disposing Then
			If Not (components Is Nothing) Then
				components.Dispose()
			End If
		End If
		MyBase.Dispose(disposing)
	End Sub

	'Required by the Windows Form Designer
	Private components As System.ComponentModel.IContainer

	'NOTE: The following procedure is required by the Windows Form Designer
	'It can be modified using the Windows Form Designer.  
	'Do not modify it using the code editor.
	Friend WithEvents Label5 As System.Windows.Forms.Label
	<System.Diagnostics.DebuggerStepThrough()> Private Sub InitializeComponent()
		Me.Label5 = New System.Windows.Forms.Label
		Me.Label1 = New System.Windows.Forms.Label
		Me.SuspendLayout()
		'
		'Label5
		'
		Me.Label5.BackColor = System.Drawing.Color.Transparent
		Me.Label5.Font = New System.Drawing.Font("Tahoma", 11.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
		Me.Label5.ForeColor = System.Drawing.Color.Firebrick
		Me.Label5.Location = New System.Drawing.Point(40, 48)
		Me.Label5.Name = "Label5"
		Me.Label5.Size = New System.Drawing.Size(248, 24)
		Me.Label5.TabIndex = 65
		Me.Label5.Text = "Importuji novou slovní zásobu"
		'
		'Label1
		'
		Me.Label1.BackColor = System.Drawing.Color.Transparent
		Me.Label1.Font = New System.Drawing.Font("Tahoma", 11.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
		Me.Label1.ForeColor = System.Drawing.Color.Firebrick
		Me.Label1.Location = New System.Drawing.Point(40, 80)
		Me.Label1.Name = "Label1"
		Me.Label1.Size = New System.Drawing.Size(248, 24)
		Me.Label1.TabIndex = 66
		Me.Label1.Text = "Prosím čekejte"
		Me.Label1.TextAlign = System.Drawing.ContentAlignment.TopCenter
		'
		'FormStavZpracovani
		'
		Me.AutoScaleBaseSize = New System.Drawing.Size(5, 13)
		Me.BackColor = System.Drawing.Color.FromArgb(CType(CType(222, Byte), Integer), CType(CType(217, Byte), Integer), CType(CType(211, Byte), Integer))
		Me.ClientSize = New System.Drawing.Size(328, 166)
		Me.ControlBox = False
		Me.Controls.Add(Me.Label1)
		Me.Controls.Add(Me.Label5)
		Me.Name = "FormStavZpracovani"
		Me.Text = "FormStavZpracovani"
		Me.ResumeLayout(False)

	End Sub

	Friend WithEvents Label1 As System.Windows.Forms.Label

End Class
