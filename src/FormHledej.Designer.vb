Partial Class FormHledej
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
	Friend WithEvents Data As System.Windows.Forms.DataGrid
	Friend WithEvents ButtonZavrit As System.Windows.Forms.Button
	<System.Diagnostics.DebuggerStepThrough()> Private Sub InitializeComponent()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(FormHledej))
        Me.Data = New System.Windows.Forms.DataGrid
        Me.ButtonZavrit = New System.Windows.Forms.Button
        Me.ButtonJdiNa = New System.Windows.Forms.Button
        Me.TableLayoutPanel1 = New System.Windows.Forms.TableLayoutPanel
        Me.TableLayoutPanel2 = New System.Windows.Forms.TableLayoutPanel
        CType(Me.Data, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.TableLayoutPanel1.SuspendLayout()
        Me.TableLayoutPanel2.SuspendLayout()
        Me.SuspendLayout()
        '
        'Data
        '
        Me.Data.CaptionVisible = False
        Me.Data.DataMember = ""
        Me.Data.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Data.HeaderForeColor = System.Drawing.SystemColors.ControlText
        Me.Data.Location = New System.Drawing.Point(18, 15)
        Me.Data.Margin = New System.Windows.Forms.Padding(5, 15, 5, 5)
        Me.Data.Name = "Data"
        Me.Data.ReadOnly = True
        Me.Data.Size = New System.Drawing.Size(657, 203)
        Me.Data.TabIndex = 0
        '
        'ButtonZavrit
        '
        Me.ButtonZavrit.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.ButtonZavrit.Font = New System.Drawing.Font("Tahoma", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
        Me.ButtonZavrit.ForeColor = System.Drawing.Color.Firebrick
        Me.ButtonZavrit.Location = New System.Drawing.Point(518, 3)
        Me.ButtonZavrit.Name = "ButtonZavrit"
        Me.ButtonZavrit.Size = New System.Drawing.Size(97, 32)
        Me.ButtonZavrit.TabIndex = 2
        Me.ButtonZavrit.Text = "Zavřít"
        '
        'ButtonJdiNa
        '
        Me.ButtonJdiNa.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.ButtonJdiNa.Font = New System.Drawing.Font("Tahoma", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ButtonJdiNa.ForeColor = System.Drawing.Color.Firebrick
        Me.ButtonJdiNa.Location = New System.Drawing.Point(471, 3)
        Me.ButtonJdiNa.Name = "ButtonJdiNa"
        Me.ButtonJdiNa.Size = New System.Drawing.Size(41, 32)
        Me.ButtonJdiNa.TabIndex = 1
        Me.ButtonJdiNa.Text = "Jdi na ..."
        '
        'TableLayoutPanel1
        '
        Me.TableLayoutPanel1.BackgroundImage = Global.rennelor.My.Resources.Resources.okno
        Me.TableLayoutPanel1.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.TableLayoutPanel1.ColumnCount = 3
        Me.TableLayoutPanel1.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 1.988636!))
        Me.TableLayoutPanel1.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 96.02273!))
        Me.TableLayoutPanel1.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 2.130682!))
        Me.TableLayoutPanel1.Controls.Add(Me.Data, 1, 0)
        Me.TableLayoutPanel1.Controls.Add(Me.TableLayoutPanel2, 1, 1)
        Me.TableLayoutPanel1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.TableLayoutPanel1.Location = New System.Drawing.Point(0, 0)
        Me.TableLayoutPanel1.Name = "TableLayoutPanel1"
        Me.TableLayoutPanel1.RowCount = 3
        Me.TableLayoutPanel1.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 82.78388!))
        Me.TableLayoutPanel1.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 17.21612!))
        Me.TableLayoutPanel1.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 20.0!))
        Me.TableLayoutPanel1.Size = New System.Drawing.Size(696, 290)
        Me.TableLayoutPanel1.TabIndex = 3
        '
        'TableLayoutPanel2
        '
        Me.TableLayoutPanel2.BackColor = System.Drawing.Color.FromArgb(CType(CType(206, Byte), Integer), CType(CType(201, Byte), Integer), CType(CType(195, Byte), Integer))
        Me.TableLayoutPanel2.ColumnCount = 3
        Me.TableLayoutPanel2.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 90.79646!))
        Me.TableLayoutPanel2.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 9.20354!))
        Me.TableLayoutPanel2.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Absolute, 145.0!))
        Me.TableLayoutPanel2.Controls.Add(Me.ButtonJdiNa, 1, 0)
        Me.TableLayoutPanel2.Controls.Add(Me.ButtonZavrit, 2, 0)
        Me.TableLayoutPanel2.Dock = System.Windows.Forms.DockStyle.Fill
        Me.TableLayoutPanel2.Location = New System.Drawing.Point(16, 226)
        Me.TableLayoutPanel2.Name = "TableLayoutPanel2"
        Me.TableLayoutPanel2.RowCount = 1
        Me.TableLayoutPanel2.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 50.0!))
        Me.TableLayoutPanel2.Size = New System.Drawing.Size(661, 40)
        Me.TableLayoutPanel2.TabIndex = 0
        '
        'FormHledej
        '
        Me.AutoScaleBaseSize = New System.Drawing.Size(5, 13)
        Me.ClientSize = New System.Drawing.Size(696, 290)
        Me.Controls.Add(Me.TableLayoutPanel1)
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.MaximizeBox = False
        Me.MaximumSize = New System.Drawing.Size(712, 328)
        Me.MinimizeBox = False
        Me.MinimumSize = New System.Drawing.Size(712, 328)
        Me.Name = "FormHledej"
        Me.Text = "EuroWord"
        CType(Me.Data, System.ComponentModel.ISupportInitialize).EndInit()
        Me.TableLayoutPanel1.ResumeLayout(False)
        Me.TableLayoutPanel2.ResumeLayout(False)
        Me.ResumeLayout(False)

    End Sub

    Friend WithEvents TableLayoutPanel1 As System.Windows.Forms.TableLayoutPanel
    Friend WithEvents TableLayoutPanel2 As System.Windows.Forms.TableLayoutPanel
    Friend WithEvents ButtonJdiNa As System.Windows.Forms.Button

End Class
