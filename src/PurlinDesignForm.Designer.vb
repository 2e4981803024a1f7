<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class PurlinDesignForm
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
        Me.components = New System.ComponentModel.Container()
        Me.Design = New System.Windows.Forms.Button()
        Me.ListBox1 = New System.Windows.Forms.ListBox()
        Me.PurlinSpan = New System.Windows.Forms.TextBox()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.PurlinSpacing = New System.Windows.Forms.TextBox()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.SheetLoad = New System.Windows.Forms.TextBox()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.LiveLoad = New System.Windows.Forms.TextBox()
        Me.AutoLL = New System.Windows.Forms.CheckBox()
        Me.Label5 = New System.Windows.Forms.Label()
        Me.RoofSlope = New System.Windows.Forms.TextBox()
        Me.ToolTip1 = New System.Windows.Forms.ToolTip(Me.components)
        Me.HintHelp3 = New System.Windows.Forms.Button()
        Me.Label6 = New System.Windows.Forms.Label()
        Me.fyCombo = New System.Windows.Forms.ComboBox()
        Me.Label7 = New System.Windows.Forms.Label()
        Me.Label8 = New System.Windows.Forms.Label()
        Me.CheckedListBox1 = New System.Windows.Forms.CheckedListBox()
        Me.Label9 = New System.Windows.Forms.Label()
        Me.ComboBox1 = New System.Windows.Forms.ComboBox()
        Me.Label10 = New System.Windows.Forms.Label()
        Me.Panel1 = New System.Windows.Forms.Panel()
        Me.TextBox1 = New System.Windows.Forms.TextBox()
        Me.TextBox2 = New System.Windows.Forms.TextBox()
        Me.Label13 = New System.Windows.Forms.Label()
        Me.Label12 = New System.Windows.Forms.Label()
        Me.Button3 = New System.Windows.Forms.Button()
        Me.Label11 = New System.Windows.Forms.Label()
        Me.Button2 = New System.Windows.Forms.Button()
        Me.Deflection = New System.Windows.Forms.TextBox()
        Me.Label14 = New System.Windows.Forms.Label()
        Me.Label15 = New System.Windows.Forms.Label()
        Me.Label16 = New System.Windows.Forms.Label()
        Me.M22 = New System.Windows.Forms.Label()
        Me.M33 = New System.Windows.Forms.Label()
        Me.Z22 = New System.Windows.Forms.Label()
        Me.Z33 = New System.Windows.Forms.Label()
        Me.Label19 = New System.Windows.Forms.Label()
        Me.Label20 = New System.Windows.Forms.Label()
        Me.Label17 = New System.Windows.Forms.Label()
        Me.Label18 = New System.Windows.Forms.Label()
        Me.Calculations = New System.Windows.Forms.RichTextBox()
        Me.Label21 = New System.Windows.Forms.Label()
        Me.Button4 = New System.Windows.Forms.Button()
        Me.SlendernessCheckBox = New System.Windows.Forms.CheckBox()
        Me.NextSection = New System.Windows.Forms.Button()
        Me.Panel1.SuspendLayout()
        Me.SuspendLayout()
        '
        'Design
        '
        Me.Design.Location = New System.Drawing.Point(124, 339)
        Me.Design.Name = "Design"
        Me.Design.Size = New System.Drawing.Size(78, 21)
        Me.Design.TabIndex = 0
        Me.Design.Text = "Design"
        Me.Design.UseVisualStyleBackColor = True
        '
        'ListBox1
        '
        Me.ListBox1.FormattingEnabled = True
        Me.ListBox1.Location = New System.Drawing.Point(343, 30)
        Me.ListBox1.Name = "ListBox1"
        Me.ListBox1.Size = New System.Drawing.Size(138, 303)
        Me.ListBox1.TabIndex = 1
        '
        'PurlinSpan
        '
        Me.PurlinSpan.Location = New System.Drawing.Point(12, 46)
        Me.PurlinSpan.Name = "PurlinSpan"
        Me.PurlinSpan.Size = New System.Drawing.Size(100, 20)
        Me.PurlinSpan.TabIndex = 2
        Me.PurlinSpan.Text = "4"
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Location = New System.Drawing.Point(12, 30)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(97, 13)
        Me.Label1.TabIndex = 3
        Me.Label1.Text = "Truss Spacing in m"
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Location = New System.Drawing.Point(124, 30)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(97, 13)
        Me.Label2.TabIndex = 5
        Me.Label2.Text = "Purlin Spacing in m"
        '
        'PurlinSpacing
        '
        Me.PurlinSpacing.Location = New System.Drawing.Point(124, 46)
        Me.PurlinSpacing.Name = "PurlinSpacing"
        Me.PurlinSpacing.Size = New System.Drawing.Size(97, 20)
        Me.PurlinSpacing.TabIndex = 4
        Me.PurlinSpacing.Text = "1.5"
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.Location = New System.Drawing.Point(15, 81)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(98, 13)
        Me.Label3.TabIndex = 7
        Me.Label3.Text = "Sheet Load kN/m2"
        '
        'SheetLoad
        '
        Me.SheetLoad.Location = New System.Drawing.Point(12, 98)
        Me.SheetLoad.Name = "SheetLoad"
        Me.SheetLoad.Size = New System.Drawing.Size(100, 20)
        Me.SheetLoad.TabIndex = 6
        Me.SheetLoad.Text = "0.08"
        '
        'Label4
        '
        Me.Label4.AutoSize = True
        Me.Label4.Location = New System.Drawing.Point(124, 81)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(90, 13)
        Me.Label4.TabIndex = 9
        Me.Label4.Text = "Live Load kN/m2"
        '
        'LiveLoad
        '
        Me.LiveLoad.Location = New System.Drawing.Point(124, 97)
        Me.LiveLoad.Name = "LiveLoad"
        Me.LiveLoad.Size = New System.Drawing.Size(97, 20)
        Me.LiveLoad.TabIndex = 8
        Me.LiveLoad.Text = "0.5"
        '
        'AutoLL
        '
        Me.AutoLL.AutoSize = True
        Me.AutoLL.Location = New System.Drawing.Point(220, 77)
        Me.AutoLL.Name = "AutoLL"
        Me.AutoLL.Size = New System.Drawing.Size(48, 17)
        Me.AutoLL.TabIndex = 10
        Me.AutoLL.Text = "Auto"
        Me.AutoLL.UseVisualStyleBackColor = True
        '
        'Label5
        '
        Me.Label5.AutoSize = True
        Me.Label5.Location = New System.Drawing.Point(270, 81)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(67, 13)
        Me.Label5.TabIndex = 12
        Me.Label5.Text = "Roof Slope °"
        '
        'RoofSlope
        '
        Me.RoofSlope.Location = New System.Drawing.Point(270, 97)
        Me.RoofSlope.Name = "RoofSlope"
        Me.RoofSlope.Size = New System.Drawing.Size(60, 20)
        Me.RoofSlope.TabIndex = 11
        Me.RoofSlope.Text = "10"
        '
        'ToolTip1
        '
        Me.ToolTip1.AutoPopDelay = 5000
        Me.ToolTip1.InitialDelay = 100
        Me.ToolTip1.ReshowDelay = 100
        '
        'HintHelp3
        '
        Me.HintHelp3.Image = My.Resources.Resources.InfoR
        Me.HintHelp3.Location = New System.Drawing.Point(227, 97)
        Me.HintHelp3.Name = "HintHelp3"
        Me.HintHelp3.Size = New System.Drawing.Size(23, 23)
        Me.HintHelp3.TabIndex = 13
        Me.HintHelp3.UseVisualStyleBackColor = True
        '
        'Label6
        '
        Me.Label6.AutoSize = True
        Me.Label6.Font = New System.Drawing.Font("Microsoft Sans Serif", 18.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label6.ForeColor = System.Drawing.Color.Green
        Me.Label6.Location = New System.Drawing.Point(12, 374)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(179, 29)
        Me.Label6.TabIndex = 14
        Me.Label6.Text = "Design Output"
        '
        'fyCombo
        '
        Me.fyCombo.FormattingEnabled = True
        Me.fyCombo.Items.AddRange(New Object() {"250", "320"})
        Me.fyCombo.Location = New System.Drawing.Point(270, 45)
        Me.fyCombo.Name = "fyCombo"
        Me.fyCombo.Size = New System.Drawing.Size(60, 21)
        Me.fyCombo.TabIndex = 15
        '
        'Label7
        '
        Me.Label7.AutoSize = True
        Me.Label7.Location = New System.Drawing.Point(270, 29)
        Me.Label7.Name = "Label7"
        Me.Label7.Size = New System.Drawing.Size(64, 13)
        Me.Label7.TabIndex = 16
        Me.Label7.Text = "fy in N/mm2"
        '
        'Label8
        '
        Me.Label8.AutoSize = True
        Me.Label8.Location = New System.Drawing.Point(562, 9)
        Me.Label8.Name = "Label8"
        Me.Label8.Size = New System.Drawing.Size(86, 13)
        Me.Label8.TabIndex = 18
        Me.Label8.Text = "Checks Satisfied"
        '
        'CheckedListBox1
        '
        Me.CheckedListBox1.FormattingEnabled = True
        Me.CheckedListBox1.Location = New System.Drawing.Point(487, 30)
        Me.CheckedListBox1.Name = "CheckedListBox1"
        Me.CheckedListBox1.Size = New System.Drawing.Size(250, 304)
        Me.CheckedListBox1.TabIndex = 19
        '
        'Label9
        '
        Me.Label9.AutoSize = True
        Me.Label9.Location = New System.Drawing.Point(21, 324)
        Me.Label9.Name = "Label9"
        Me.Label9.Size = New System.Drawing.Size(70, 13)
        Me.Label9.TabIndex = 20
        Me.Label9.Text = "Section Type"
        '
        'ComboBox1
        '
        Me.ComboBox1.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.ComboBox1.FormattingEnabled = True
        Me.ComboBox1.Items.AddRange(New Object() {"ISMC", "ISMB", "ISA", "ISB", "PIPE", "TATA_SQUARE", "TATA_RECTANGLE", "TATA_SQ_RECT"})
        Me.ComboBox1.Location = New System.Drawing.Point(12, 340)
        Me.ComboBox1.Name = "ComboBox1"
        Me.ComboBox1.Size = New System.Drawing.Size(100, 21)
        Me.ComboBox1.TabIndex = 21
        '
        'Label10
        '
        Me.Label10.AutoSize = True
        Me.Label10.Location = New System.Drawing.Point(349, 9)
        Me.Label10.Name = "Label10"
        Me.Label10.Size = New System.Drawing.Size(62, 13)
        Me.Label10.TabIndex = 22
        Me.Label10.Text = "Section List"
        '
        'Panel1
        '
        Me.Panel1.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Panel1.Controls.Add(Me.TextBox1)
        Me.Panel1.Controls.Add(Me.TextBox2)
        Me.Panel1.Controls.Add(Me.Label13)
        Me.Panel1.Controls.Add(Me.Label12)
        Me.Panel1.Controls.Add(Me.Button3)
        Me.Panel1.Controls.Add(Me.Label11)
        Me.Panel1.Location = New System.Drawing.Point(12, 149)
        Me.Panel1.Name = "Panel1"
        Me.Panel1.Size = New System.Drawing.Size(322, 115)
        Me.Panel1.TabIndex = 23
        '
        'TextBox1
        '
        Me.TextBox1.Location = New System.Drawing.Point(109, 45)
        Me.TextBox1.Name = "TextBox1"
        Me.TextBox1.Size = New System.Drawing.Size(100, 20)
        Me.TextBox1.TabIndex = 24
        Me.TextBox1.Text = "0.5"
        '
        'TextBox2
        '
        Me.TextBox2.Location = New System.Drawing.Point(109, 78)
        Me.TextBox2.Name = "TextBox2"
        Me.TextBox2.Size = New System.Drawing.Size(100, 20)
        Me.TextBox2.TabIndex = 25
        Me.TextBox2.Text = "700"
        '
        'Label13
        '
        Me.Label13.AutoSize = True
        Me.Label13.Location = New System.Drawing.Point(14, 81)
        Me.Label13.Name = "Label13"
        Me.Label13.Size = New System.Drawing.Size(78, 13)
        Me.Label13.TabIndex = 27
        Me.Label13.Text = "Pressure N/m2"
        '
        'Label12
        '
        Me.Label12.AutoSize = True
        Me.Label12.Location = New System.Drawing.Point(14, 48)
        Me.Label12.Name = "Label12"
        Me.Label12.Size = New System.Drawing.Size(64, 13)
        Me.Label12.TabIndex = 26
        Me.Label12.Text = "Max Abs Cp"
        '
        'Button3
        '
        Me.Button3.Location = New System.Drawing.Point(243, 77)
        Me.Button3.Name = "Button3"
        Me.Button3.Size = New System.Drawing.Size(74, 21)
        Me.Button3.TabIndex = 25
        Me.Button3.Text = "Import"
        Me.Button3.UseVisualStyleBackColor = True
        '
        'Label11
        '
        Me.Label11.AutoSize = True
        Me.Label11.Location = New System.Drawing.Point(3, 3)
        Me.Label11.Name = "Label11"
        Me.Label11.Size = New System.Drawing.Size(59, 13)
        Me.Label11.TabIndex = 24
        Me.Label11.Text = "Wind Load"
        '
        'Button2
        '
        Me.Button2.Location = New System.Drawing.Point(10, 415)
        Me.Button2.Name = "Button2"
        Me.Button2.Size = New System.Drawing.Size(75, 23)
        Me.Button2.TabIndex = 24
        Me.Button2.Text = "Contact Us"
        Me.Button2.UseVisualStyleBackColor = True
        '
        'Deflection
        '
        Me.Deflection.Location = New System.Drawing.Point(292, 123)
        Me.Deflection.Name = "Deflection"
        Me.Deflection.Size = New System.Drawing.Size(38, 20)
        Me.Deflection.TabIndex = 25
        Me.Deflection.Text = "180"
        '
        'Label14
        '
        Me.Label14.AutoSize = True
        Me.Label14.Location = New System.Drawing.Point(198, 126)
        Me.Label14.Name = "Label14"
        Me.Label14.Size = New System.Drawing.Size(88, 13)
        Me.Label14.TabIndex = 26
        Me.Label14.Text = "Deflection Span/"
        '
        'Label15
        '
        Me.Label15.AutoSize = True
        Me.Label15.Location = New System.Drawing.Point(387, 386)
        Me.Label15.Name = "Label15"
        Me.Label15.Size = New System.Drawing.Size(60, 13)
        Me.Label15.TabIndex = 27
        Me.Label15.Text = "Moment 33"
        '
        'Label16
        '
        Me.Label16.AutoSize = True
        Me.Label16.Location = New System.Drawing.Point(387, 415)
        Me.Label16.Name = "Label16"
        Me.Label16.Size = New System.Drawing.Size(60, 13)
        Me.Label16.TabIndex = 28
        Me.Label16.Text = "Moment 22"
        '
        'M22
        '
        Me.M22.AutoSize = True
        Me.M22.Location = New System.Drawing.Point(468, 415)
        Me.M22.Name = "M22"
        Me.M22.Size = New System.Drawing.Size(40, 13)
        Me.M22.TabIndex = 30
        Me.M22.Text = "..........."
        '
        'M33
        '
        Me.M33.AutoSize = True
        Me.M33.Location = New System.Drawing.Point(468, 386)
        Me.M33.Name = "M33"
        Me.M33.Size = New System.Drawing.Size(40, 13)
        Me.M33.TabIndex = 29
        Me.M33.Text = "..........."
        '
        'Z22
        '
        Me.Z22.AutoSize = True
        Me.Z22.Location = New System.Drawing.Point(692, 415)
        Me.Z22.Name = "Z22"
        Me.Z22.Size = New System.Drawing.Size(40, 13)
        Me.Z22.TabIndex = 34
        Me.Z22.Text = "..........."
        '
        'Z33
        '
        Me.Z33.AutoSize = True
        Me.Z33.Location = New System.Drawing.Point(692, 386)
        Me.Z33.Name = "Z33"
        Me.Z33.Size = New System.Drawing.Size(40, 13)
        Me.Z33.TabIndex = 33
        Me.Z33.Text = "..........."
        '
        'Label19
        '
        Me.Label19.AutoSize = True
        Me.Label19.Location = New System.Drawing.Point(585, 415)
        Me.Label19.Name = "Label19"
        Me.Label19.Size = New System.Drawing.Size(101, 13)
        Me.Label19.TabIndex = 32
        Me.Label19.Text = "Section Modulus 22"
        '
        'Label20
        '
        Me.Label20.AutoSize = True
        Me.Label20.Location = New System.Drawing.Point(585, 386)
        Me.Label20.Name = "Label20"
        Me.Label20.Size = New System.Drawing.Size(101, 13)
        Me.Label20.TabIndex = 31
        Me.Label20.Text = "Section Modulus 33"
        '
        'Label17
        '
        Me.Label17.AutoSize = True
        Me.Label17.Location = New System.Drawing.Point(468, 366)
        Me.Label17.Name = "Label17"
        Me.Label17.Size = New System.Drawing.Size(32, 13)
        Me.Label17.TabIndex = 35
        Me.Label17.Text = "kN.m"
        '
        'Label18
        '
        Me.Label18.AutoSize = True
        Me.Label18.Location = New System.Drawing.Point(692, 366)
        Me.Label18.Name = "Label18"
        Me.Label18.Size = New System.Drawing.Size(27, 13)
        Me.Label18.TabIndex = 36
        Me.Label18.Text = "cm3"
        '
        'Calculations
        '
        Me.Calculations.Location = New System.Drawing.Point(743, 30)
        Me.Calculations.Name = "Calculations"
        Me.Calculations.Size = New System.Drawing.Size(254, 303)
        Me.Calculations.TabIndex = 37
        Me.Calculations.Text = ""
        Me.Calculations.WordWrap = False
        '
        'Label21
        '
        Me.Label21.AutoSize = True
        Me.Label21.Location = New System.Drawing.Point(826, 9)
        Me.Label21.Name = "Label21"
        Me.Label21.Size = New System.Drawing.Size(100, 13)
        Me.Label21.TabIndex = 38
        Me.Label21.Text = "Design Calculations"
        '
        'Button4
        '
        Me.Button4.Location = New System.Drawing.Point(792, 339)
        Me.Button4.Name = "Button4"
        Me.Button4.Size = New System.Drawing.Size(74, 21)
        Me.Button4.TabIndex = 39
        Me.Button4.Text = "Save to File"
        Me.Button4.UseVisualStyleBackColor = True
        '
        'SlendernessCheckBox
        '
        Me.SlendernessCheckBox.AutoSize = True
        Me.SlendernessCheckBox.Checked = True
        Me.SlendernessCheckBox.CheckState = System.Windows.Forms.CheckState.Checked
        Me.SlendernessCheckBox.Location = New System.Drawing.Point(12, 270)
        Me.SlendernessCheckBox.Name = "SlendernessCheckBox"
        Me.SlendernessCheckBox.Size = New System.Drawing.Size(290, 17)
        Me.SlendernessCheckBox.TabIndex = 40
        Me.SlendernessCheckBox.Text = "Lookup New Section if Slenderness Check not Satisfied"
        Me.SlendernessCheckBox.UseVisualStyleBackColor = True
        '
        'NextSection
        '
        Me.NextSection.Location = New System.Drawing.Point(621, 339)
        Me.NextSection.Name = "NextSection"
        Me.NextSection.Size = New System.Drawing.Size(116, 21)
        Me.NextSection.TabIndex = 41
        Me.NextSection.Text = "Check Next Section"
        Me.NextSection.UseVisualStyleBackColor = True
        '
        'PurlinDesignForm
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(1013, 450)
        Me.Controls.Add(Me.NextSection)
        Me.Controls.Add(Me.SlendernessCheckBox)
        Me.Controls.Add(Me.Button4)
        Me.Controls.Add(Me.Label21)
        Me.Controls.Add(Me.Calculations)
        Me.Controls.Add(Me.Label18)
        Me.Controls.Add(Me.Label17)
        Me.Controls.Add(Me.Z22)
        Me.Controls.Add(Me.Z33)
        Me.Controls.Add(Me.Label19)
        Me.Controls.Add(Me.Label20)
        Me.Controls.Add(Me.M22)
        Me.Controls.Add(Me.M33)
        Me.Controls.Add(Me.Label16)
        Me.Controls.Add(Me.Label15)
        Me.Controls.Add(Me.Label14)
        Me.Controls.Add(Me.Deflection)
        Me.Controls.Add(Me.Button2)
        Me.Controls.Add(Me.Panel1)
        Me.Controls.Add(Me.Label10)
        Me.Controls.Add(Me.ComboBox1)
        Me.Controls.Add(Me.Label9)
        Me.Controls.Add(Me.CheckedListBox1)
        Me.Controls.Add(Me.Label8)
        Me.Controls.Add(Me.Label7)
        Me.Controls.Add(Me.fyCombo)
        Me.Controls.Add(Me.Label6)
        Me.Controls.Add(Me.HintHelp3)
        Me.Controls.Add(Me.Label5)
        Me.Controls.Add(Me.RoofSlope)
        Me.Controls.Add(Me.AutoLL)
        Me.Controls.Add(Me.Label4)
        Me.Controls.Add(Me.LiveLoad)
        Me.Controls.Add(Me.Label3)
        Me.Controls.Add(Me.SheetLoad)
        Me.Controls.Add(Me.Label2)
        Me.Controls.Add(Me.PurlinSpacing)
        Me.Controls.Add(Me.Label1)
        Me.Controls.Add(Me.PurlinSpan)
        Me.Controls.Add(Me.ListBox1)
        Me.Controls.Add(Me.Design)
        Me.Name = "PurlinDesignForm"
        Me.Text = "Purlin Design"
        Me.Panel1.ResumeLayout(False)
        Me.Panel1.PerformLayout()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub

    Friend WithEvents Design As Button
    Friend WithEvents ListBox1 As ListBox
    Friend WithEvents PurlinSpan As TextBox
    Friend WithEvents Label1 As Label
    Friend WithEvents Label2 As Label
    Friend WithEvents PurlinSpacing As TextBox
    Friend WithEvents Label3 As Label
    Friend WithEvents SheetLoad As TextBox
    Friend WithEvents Label4 As Label
    Friend WithEvents LiveLoad As TextBox
    Friend WithEvents AutoLL As CheckBox
    Friend WithEvents Label5 As Label
    Friend WithEvents RoofSlope As TextBox
    Friend WithEvents ToolTip1 As ToolTip
    Friend WithEvents HintHelp3 As Button
    Friend WithEvents Label6 As Label
    Friend WithEvents fyCombo As ComboBox
    Friend WithEvents Label7 As Label
    Friend WithEvents Label8 As Label
    Friend WithEvents CheckedListBox1 As CheckedListBox
    Friend WithEvents Label9 As Label
    Friend WithEvents ComboBox1 As ComboBox
    Friend WithEvents Label10 As Label
    Friend WithEvents Panel1 As Panel
    Friend WithEvents Label11 As Label
    Friend WithEvents Button3 As Button
    Friend WithEvents Label13 As Label
    Friend WithEvents Label12 As Label
    Friend WithEvents TextBox1 As TextBox
    Friend WithEvents TextBox2 As TextBox
    Friend WithEvents Button2 As Button
    Friend WithEvents Deflection As TextBox
    Friend WithEvents Label14 As Label
    Friend WithEvents Label15 As Label
    Friend WithEvents Label16 As Label
    Friend WithEvents M22 As Label
    Friend WithEvents M33 As Label
    Friend WithEvents Z22 As Label
    Friend WithEvents Z33 As Label
    Friend WithEvents Label19 As Label
    Friend WithEvents Label20 As Label
    Friend WithEvents Label17 As Label
    Friend WithEvents Label18 As Label
    Friend WithEvents Calculations As RichTextBox
    Friend WithEvents Label21 As Label
    Friend WithEvents Button4 As Button
    Friend WithEvents SlendernessCheckBox As CheckBox
    Friend WithEvents NextSection As Button
End Class
