<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class Start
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
        Me.Register = New System.Windows.Forms.Button()
        Me.TextBox1 = New System.Windows.Forms.TextBox()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.Contact = New System.Windows.Forms.Button()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.Trial = New System.Windows.Forms.Button()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.NameTB = New System.Windows.Forms.TextBox()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.Label5 = New System.Windows.Forms.Label()
        Me.Label6 = New System.Windows.Forms.Label()
        Me.CityTB = New System.Windows.Forms.TextBox()
        Me.Label7 = New System.Windows.Forms.Label()
        Me.PhoneTB = New System.Windows.Forms.MaskedTextBox()
        Me.Label8 = New System.Windows.Forms.Label()
        Me.MachineTB = New System.Windows.Forms.TextBox()
        Me.Label9 = New System.Windows.Forms.Label()
        Me.SuspendLayout()
        '
        'Register
        '
        Me.Register.Location = New System.Drawing.Point(112, 165)
        Me.Register.Name = "Register"
        Me.Register.Size = New System.Drawing.Size(99, 27)
        Me.Register.TabIndex = 0
        Me.Register.Text = "Register"
        Me.Register.UseVisualStyleBackColor = True
        '
        'TextBox1
        '
        Me.TextBox1.Location = New System.Drawing.Point(9, 139)
        Me.TextBox1.Name = "TextBox1"
        Me.TextBox1.Size = New System.Drawing.Size(294, 20)
        Me.TextBox1.TabIndex = 1
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Location = New System.Drawing.Point(109, 123)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(115, 13)
        Me.Label1.TabIndex = 2
        Me.Label1.Text = "Enter Registration Key "
        '
        'Contact
        '
        Me.Contact.Location = New System.Drawing.Point(12, 255)
        Me.Contact.Name = "Contact"
        Me.Contact.Size = New System.Drawing.Size(76, 24)
        Me.Contact.TabIndex = 3
        Me.Contact.Text = "Contact Us"
        Me.Contact.UseVisualStyleBackColor = True
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Location = New System.Drawing.Point(106, 261)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(131, 13)
        Me.Label2.TabIndex = 4
        Me.Label2.Text = "No Saved License Found!"
        Me.Label2.Visible = False
        '
        'Trial
        '
        Me.Trial.ForeColor = System.Drawing.Color.Blue
        Me.Trial.Location = New System.Drawing.Point(440, 165)
        Me.Trial.Name = "Trial"
        Me.Trial.Size = New System.Drawing.Size(115, 27)
        Me.Trial.TabIndex = 5
        Me.Trial.Text = "Free Trial 30 Days"
        Me.Trial.UseVisualStyleBackColor = True
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.ForeColor = System.Drawing.Color.Red
        Me.Label3.Location = New System.Drawing.Point(384, 136)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(234, 13)
        Me.Label3.TabIndex = 6
        Me.Label3.Text = "If you dont have a key Get a free trial of 30 days"
        '
        'NameTB
        '
        Me.NameTB.Location = New System.Drawing.Point(9, 48)
        Me.NameTB.Name = "NameTB"
        Me.NameTB.Size = New System.Drawing.Size(196, 20)
        Me.NameTB.TabIndex = 7
        '
        'Label4
        '
        Me.Label4.AutoSize = True
        Me.Label4.Location = New System.Drawing.Point(9, 32)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(54, 13)
        Me.Label4.TabIndex = 9
        Me.Label4.Text = "Full Name"
        '
        'Label5
        '
        Me.Label5.AutoSize = True
        Me.Label5.Location = New System.Drawing.Point(225, 32)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(78, 13)
        Me.Label5.TabIndex = 10
        Me.Label5.Text = "Phone Number"
        '
        'Label6
        '
        Me.Label6.AutoSize = True
        Me.Label6.Location = New System.Drawing.Point(12, 73)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(24, 13)
        Me.Label6.TabIndex = 12
        Me.Label6.Text = "City"
        '
        'CityTB
        '
        Me.CityTB.Location = New System.Drawing.Point(9, 89)
        Me.CityTB.Name = "CityTB"
        Me.CityTB.Size = New System.Drawing.Size(94, 20)
        Me.CityTB.TabIndex = 11
        '
        'Label7
        '
        Me.Label7.AutoSize = True
        Me.Label7.Location = New System.Drawing.Point(131, 9)
        Me.Label7.Name = "Label7"
        Me.Label7.Size = New System.Drawing.Size(64, 13)
        Me.Label7.TabIndex = 13
        Me.Label7.Text = "User Details"
        '
        'PhoneTB
        '
        Me.PhoneTB.Location = New System.Drawing.Point(228, 48)
        Me.PhoneTB.Mask = "999 000 0000"
        Me.PhoneTB.Name = "PhoneTB"
        Me.PhoneTB.Size = New System.Drawing.Size(75, 20)
        Me.PhoneTB.TabIndex = 14
        '
        'Label8
        '
        Me.Label8.AutoSize = True
        Me.Label8.Location = New System.Drawing.Point(452, 261)
        Me.Label8.Name = "Label8"
        Me.Label8.Size = New System.Drawing.Size(87, 13)
        Me.Label8.TabIndex = 15
        Me.Label8.Text = "Your Machine ID"
        '
        'MachineTB
        '
        Me.MachineTB.Enabled = False
        Me.MachineTB.Location = New System.Drawing.Point(545, 258)
        Me.MachineTB.Name = "MachineTB"
        Me.MachineTB.Size = New System.Drawing.Size(94, 20)
        Me.MachineTB.TabIndex = 16
        '
        'Label9
        '
        Me.Label9.AutoSize = True
        Me.Label9.Font = New System.Drawing.Font("Microsoft Sans Serif", 25.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label9.ForeColor = System.Drawing.Color.Lime
        Me.Label9.Location = New System.Drawing.Point(316, 48)
        Me.Label9.Name = "Label9"
        Me.Label9.Size = New System.Drawing.Size(323, 39)
        Me.Label9.TabIndex = 17
        Me.Label9.Text = "Checking License ..."
        Me.Label9.Visible = False
        '
        'Start
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(645, 291)
        Me.Controls.Add(Me.Label9)
        Me.Controls.Add(Me.MachineTB)
        Me.Controls.Add(Me.Label8)
        Me.Controls.Add(Me.PhoneTB)
        Me.Controls.Add(Me.Label7)
        Me.Controls.Add(Me.Label6)
        Me.Controls.Add(Me.CityTB)
        Me.Controls.Add(Me.Label5)
        Me.Controls.Add(Me.Label4)
        Me.Controls.Add(Me.NameTB)
        Me.Controls.Add(Me.Label3)
        Me.Controls.Add(Me.Trial)
        Me.Controls.Add(Me.Label2)
        Me.Controls.Add(Me.Contact)
        Me.Controls.Add(Me.Label1)
        Me.Controls.Add(Me.TextBox1)
        Me.Controls.Add(Me.Register)
        Me.Name = "Start"
        Me.Text = "Software Registration"
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub

    Friend WithEvents Register As Button
    Friend WithEvents TextBox1 As TextBox
    Friend WithEvents Label1 As Label
    Friend WithEvents Contact As Button
    Friend WithEvents Label2 As Label
    Friend WithEvents Trial As Button
    Friend WithEvents Label3 As Label
    Friend WithEvents NameTB As TextBox
    Friend WithEvents Label4 As Label
    Friend WithEvents Label5 As Label
    Friend WithEvents Label6 As Label
    Friend WithEvents CityTB As TextBox
    Friend WithEvents Label7 As Label
    Friend WithEvents PhoneTB As MaskedTextBox
    Friend WithEvents Label8 As Label
    Friend WithEvents MachineTB As TextBox
    Friend WithEvents Label9 As Label
End Class
