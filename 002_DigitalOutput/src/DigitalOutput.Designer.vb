Partial Public Class DigitalOutput
    Inherits System.Windows.Forms.Form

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
    Friend WithEvents digitalGroupBox As System.Windows.Forms.GroupBox
    Friend WithEvents label2 As System.Windows.Forms.Label
    Friend WithEvents resultBox As System.Windows.Forms.ListBox
    Friend WithEvents writeButton As System.Windows.Forms.Button
    Friend WithEvents initButton As System.Windows.Forms.Button
    Friend WithEvents dioStr As System.Windows.Forms.TextBox
    Friend WithEvents label1 As System.Windows.Forms.Label
    <System.Diagnostics.DebuggerStepThrough()> Private Sub InitializeComponent()
        Dim resources As System.Resources.ResourceManager = New System.Resources.ResourceManager(GetType(DigitalOutput))
        Me.digitalGroupBox = New System.Windows.Forms.GroupBox()
        Me.label2 = New System.Windows.Forms.Label()
        Me.resultBox = New System.Windows.Forms.ListBox()
        Me.writeButton = New System.Windows.Forms.Button()
        Me.initButton = New System.Windows.Forms.Button()
        Me.dioStr = New System.Windows.Forms.TextBox()
        Me.label1 = New System.Windows.Forms.Label()
        Me.digitalGroupBox.SuspendLayout()
        Me.SuspendLayout()
        '
        'digitalGroupBox
        '
        Me.digitalGroupBox.Controls.Add(Me.label2)
        Me.digitalGroupBox.Controls.Add(Me.resultBox)
        Me.digitalGroupBox.Controls.Add(Me.writeButton)
        Me.digitalGroupBox.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Underline, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.digitalGroupBox.Location = New System.Drawing.Point(16, 48)
        Me.digitalGroupBox.Name = "digitalGroupBox"
        Me.digitalGroupBox.Size = New System.Drawing.Size(568, 176)
        Me.digitalGroupBox.TabIndex = 7
        Me.digitalGroupBox.TabStop = False
        Me.digitalGroupBox.Text = " Digital Output"
        '
        'label2
        '
        Me.label2.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.label2.Location = New System.Drawing.Point(16, 88)
        Me.label2.Name = "label2"
        Me.label2.Size = New System.Drawing.Size(248, 64)
        Me.label2.TabIndex = 2
        Me.label2.Text = "Press ""Write Word"" button to write ""255"" to output channel 1 and query back the re" & _
        "sult"
        '
        'resultBox
        '
        Me.resultBox.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.resultBox.ItemHeight = 16
        Me.resultBox.Location = New System.Drawing.Point(280, 24)
        Me.resultBox.Name = "resultBox"
        Me.resultBox.Size = New System.Drawing.Size(272, 132)
        Me.resultBox.TabIndex = 1
        '
        'writeButton
        '
        Me.writeButton.Enabled = False
        Me.writeButton.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.writeButton.Location = New System.Drawing.Point(16, 32)
        Me.writeButton.Name = "writeButton"
        Me.writeButton.Size = New System.Drawing.Size(248, 32)
        Me.writeButton.TabIndex = 0
        Me.writeButton.Text = "Write Word"
        '
        'initButton
        '
        Me.initButton.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.initButton.Location = New System.Drawing.Point(480, 16)
        Me.initButton.Name = "initButton"
        Me.initButton.Size = New System.Drawing.Size(104, 24)
        Me.initButton.TabIndex = 6
        Me.initButton.Text = "Initialize"
        '
        'dioStr
        '
        Me.dioStr.Location = New System.Drawing.Point(160, 16)
        Me.dioStr.Name = "dioStr"
        Me.dioStr.Size = New System.Drawing.Size(312, 20)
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
        'DigitalOutput
        '
        Me.AutoScaleBaseSize = New System.Drawing.Size(5, 13)
        Me.ClientSize = New System.Drawing.Size(600, 238)
        Me.Controls.Add(Me.digitalGroupBox)
        Me.Controls.Add(Me.initButton)
        Me.Controls.Add(Me.dioStr)
        Me.Controls.Add(Me.label1)
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.Name = "DigitalOutput"
        Me.Text = "Digital Output"
        Me.digitalGroupBox.ResumeLayout(False)
        Me.ResumeLayout(False)

    End Sub

End Class
