Partial Class DigitalFilter
	Inherits System.Windows.Forms.Form

	Friend WithEvents digitalGroupBox As System.Windows.Forms.GroupBox
	Friend WithEvents label2 As System.Windows.Forms.Label
	Friend WithEvents filterButton As System.Windows.Forms.Button
	Friend WithEvents initButton As System.Windows.Forms.Button
	Friend WithEvents dioStr As System.Windows.Forms.TextBox
	Friend WithEvents label1 As System.Windows.Forms.Label

	'Form overrides dispose to clean up the component list and close the driver session.
	Protected Overloads Overrides Sub Dispose(ByVal disposing As Boolean)
		If disposing Then
			If Not (components Is Nothing) Then
				components.Dispose()
			End If
			If Not agilentU2121 Is Nothing AndAlso agilentU2121.Initialized Then agilentU2121.Close()
		End If
		MyBase.Dispose(disposing)
	End Sub

	'Required by the Windows Form Designer
	Private components As System.ComponentModel.IContainer

	'NOTE: The following procedure is required by the Windows Form Designer
	'It can be modified using the Windows Form Designer.  
	'Do not modify it using the code editor.
	<System.Diagnostics.DebuggerStepThrough()> Private Sub InitializeComponent()
		Dim resources As System.Resources.ResourceManager = New System.Resources.ResourceManager(GetType(DigitalFilter))
		Me.digitalGroupBox = New System.Windows.Forms.GroupBox
		Me.label2 = New System.Windows.Forms.Label
		Me.filterButton = New System.Windows.Forms.Button
		Me.initButton = New System.Windows.Forms.Button
		Me.dioStr = New System.Windows.Forms.TextBox
		Me.label1 = New System.Windows.Forms.Label
		Me.digitalGroupBox.SuspendLayout()
		Me.SuspendLayout()
		'
		'digitalGroupBox
		'
		Me.digitalGroupBox.Controls.Add(Me.label2)
		Me.digitalGroupBox.Controls.Add(Me.filterButton)
		Me.digitalGroupBox.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Underline, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.digitalGroupBox.Location = New System.Drawing.Point(16, 48)
		Me.digitalGroupBox.Name = "digitalGroupBox"
		Me.digitalGroupBox.Size = New System.Drawing.Size(512, 120)
		Me.digitalGroupBox.TabIndex = 7
		Me.digitalGroupBox.TabStop = False
		Me.digitalGroupBox.Text = " Digital Filter "
		'
		'label2
		'
		Me.label2.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.label2.Location = New System.Drawing.Point(72, 80)
		Me.label2.Name = "label2"
		Me.label2.Size = New System.Drawing.Size(360, 24)
		Me.label2.TabIndex = 2
		Me.label2.Text = "Press ""Set Filter"" button to enable filter interval as 1 second"
		'
		'filterButton
		'
		Me.filterButton.Enabled = False
		Me.filterButton.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.filterButton.Location = New System.Drawing.Point(24, 32)
		Me.filterButton.Name = "filterButton"
		Me.filterButton.Size = New System.Drawing.Size(464, 32)
		Me.filterButton.TabIndex = 0
		Me.filterButton.Text = "Set Filter"
		'
		'initButton
		'
		Me.initButton.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.initButton.Location = New System.Drawing.Point(424, 16)
		Me.initButton.Name = "initButton"
		Me.initButton.Size = New System.Drawing.Size(104, 24)
		Me.initButton.TabIndex = 6
		Me.initButton.Text = "Initialize"
		'
		'dioStr
		'
		Me.dioStr.Location = New System.Drawing.Point(160, 16)
		Me.dioStr.Name = "dioStr"
		Me.dioStr.Size = New System.Drawing.Size(256, 20)
		Me.dioStr.TabIndex = 5
		Me.dioStr.Text = ""
		'
		'label1
		'
		Me.label1.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.label1.Location = New System.Drawing.Point(16, 16)
		Me.label1.Name = "label1"
		Me.label1.Size = New System.Drawing.Size(136, 24)
		Me.label1.TabIndex = 4
		Me.label1.Text = "Visa Resource Name:"
		'
		'DigitalFilter
		'
		Me.AutoScaleBaseSize = New System.Drawing.Size(5, 13)
		Me.ClientSize = New System.Drawing.Size(544, 182)
		Me.Controls.Add(Me.digitalGroupBox)
		Me.Controls.Add(Me.initButton)
		Me.Controls.Add(Me.dioStr)
		Me.Controls.Add(Me.label1)
		Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
		Me.Name = "DigitalFilter"
		Me.Text = "Digital Filter"
		Me.digitalGroupBox.ResumeLayout(False)
		Me.ResumeLayout(False)

	End Sub
End Class
