<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class WindLoad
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
        Me.GenerateButton = New System.Windows.Forms.Button()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.k3TextBox = New System.Windows.Forms.TextBox()
        Me.Label5 = New System.Windows.Forms.Label()
        Me.Label7 = New System.Windows.Forms.Label()
        Me.Label8 = New System.Windows.Forms.Label()
        Me.Label9 = New System.Windows.Forms.Label()
        Me.TerrainCategoryCombo = New System.Windows.Forms.ComboBox()
        Me.RiskCoeffCombo = New System.Windows.Forms.ComboBox()
        Me.BasicWindSpeedCombo = New System.Windows.Forms.ComboBox()
        Me.k4Combo = New System.Windows.Forms.ComboBox()
        Me.kdCombo = New System.Windows.Forms.ComboBox()
        Me.kaCombo = New System.Windows.Forms.ComboBox()
        Me.kcCombo = New System.Windows.Forms.ComboBox()
        Me.DataGridView1 = New System.Windows.Forms.DataGridView()
        Me.Button2 = New System.Windows.Forms.Button()
        Me.ComboBox1 = New System.Windows.Forms.ComboBox()
        Me.Label6 = New System.Windows.Forms.Label()
        Me.ComboBox2 = New System.Windows.Forms.ComboBox()
        Me.Label10 = New System.Windows.Forms.Label()
        Me.Label12 = New System.Windows.Forms.Label()
        Me.BuildingSizeL = New System.Windows.Forms.TextBox()
        Me.Label13 = New System.Windows.Forms.Label()
        Me.Label15 = New System.Windows.Forms.Label()
        Me.Label16 = New System.Windows.Forms.Label()
        Me.BuildingSizeB = New System.Windows.Forms.TextBox()
        Me.BuildingHeight = New System.Windows.Forms.TextBox()
        Me.EvaluateButton = New System.Windows.Forms.Button()
        Me.CpeWallA = New System.Windows.Forms.Label()
        Me.CpeWallC = New System.Windows.Forms.Label()
        Me.CpeWallD = New System.Windows.Forms.Label()
        Me.CpeWallB = New System.Windows.Forms.Label()
        Me.CpiTextBox = New System.Windows.Forms.TextBox()
        Me.ComboBox3 = New System.Windows.Forms.ComboBox()
        Me.ComboBox4 = New System.Windows.Forms.ComboBox()
        Me.Panel1 = New System.Windows.Forms.Panel()
        Me.WindAngleTextBox = New System.Windows.Forms.TextBox()
        Me.Label11 = New System.Windows.Forms.Label()
        Me.Label14 = New System.Windows.Forms.Label()
        Me.Label17 = New System.Windows.Forms.Label()
        Me.SlopedRoofComboBox = New System.Windows.Forms.ComboBox()
        Me.Label18 = New System.Windows.Forms.Label()
        Me.RoofAngleTextBox = New System.Windows.Forms.TextBox()
        Me.Label19 = New System.Windows.Forms.Label()
        Me.Panel2 = New System.Windows.Forms.Panel()
        Me.CpeRoofH = New System.Windows.Forms.Label()
        Me.CpeRoofF = New System.Windows.Forms.Label()
        Me.CpeRoofG = New System.Windows.Forms.Label()
        Me.CpeRoofE = New System.Windows.Forms.Label()
        Me.Panel3 = New System.Windows.Forms.Panel()
        Me.CpeMonoL = New System.Windows.Forms.Label()
        Me.CpeMonoH = New System.Windows.Forms.Label()
        Me.InvertWind = New System.Windows.Forms.CheckBox()
        Me.Button5 = New System.Windows.Forms.Button()
        Me.Label20 = New System.Windows.Forms.Label()
        Me.HintHelp1 = New System.Windows.Forms.Button()
        Me.ToolTip1 = New System.Windows.Forms.ToolTip(Me.components)
        Me.HintHelp2 = New System.Windows.Forms.Button()
        Me.OverhangMono = New System.Windows.Forms.TextBox()
        Me.OverhangMonoLabel = New System.Windows.Forms.Label()
        Me.TransferLabel = New System.Windows.Forms.Label()
        CType(Me.DataGridView1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.Panel1.SuspendLayout()
        Me.Panel2.SuspendLayout()
        Me.Panel3.SuspendLayout()
        Me.SuspendLayout()
        '
        'GenerateButton
        '
        Me.GenerateButton.Location = New System.Drawing.Point(134, 294)
        Me.GenerateButton.Name = "GenerateButton"
        Me.GenerateButton.Size = New System.Drawing.Size(75, 31)
        Me.GenerateButton.TabIndex = 0
        Me.GenerateButton.Text = "Generate"
        Me.GenerateButton.UseVisualStyleBackColor = True
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Location = New System.Drawing.Point(12, 9)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(116, 13)
        Me.Label1.TabIndex = 2
        Me.Label1.Text = "Basic Wind Speed m/s"
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Location = New System.Drawing.Point(12, 35)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(81, 13)
        Me.Label2.TabIndex = 4
        Me.Label2.Text = "Risk Coefficient"
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.Location = New System.Drawing.Point(12, 61)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(85, 13)
        Me.Label3.TabIndex = 6
        Me.Label3.Text = "Terrain Category"
        '
        'Label4
        '
        Me.Label4.AutoSize = True
        Me.Label4.Location = New System.Drawing.Point(12, 113)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(97, 13)
        Me.Label4.TabIndex = 8
        Me.Label4.Text = "Topography Factor"
        '
        'k3TextBox
        '
        Me.k3TextBox.Location = New System.Drawing.Point(134, 110)
        Me.k3TextBox.Name = "k3TextBox"
        Me.k3TextBox.Size = New System.Drawing.Size(66, 20)
        Me.k3TextBox.TabIndex = 7
        Me.k3TextBox.Text = "1"
        '
        'Label5
        '
        Me.Label5.AutoSize = True
        Me.Label5.Location = New System.Drawing.Point(12, 139)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(93, 13)
        Me.Label5.TabIndex = 10
        Me.Label5.Text = "Importance Factor"
        '
        'Label7
        '
        Me.Label7.AutoSize = True
        Me.Label7.Location = New System.Drawing.Point(12, 194)
        Me.Label7.Name = "Label7"
        Me.Label7.Size = New System.Drawing.Size(100, 13)
        Me.Label7.TabIndex = 14
        Me.Label7.Text = "Directionality Factor"
        '
        'Label8
        '
        Me.Label8.AutoSize = True
        Me.Label8.Location = New System.Drawing.Point(12, 220)
        Me.Label8.Name = "Label8"
        Me.Label8.Size = New System.Drawing.Size(113, 13)
        Me.Label8.TabIndex = 16
        Me.Label8.Text = "Area Averaging Factor"
        '
        'Label9
        '
        Me.Label9.AutoSize = True
        Me.Label9.Location = New System.Drawing.Point(12, 246)
        Me.Label9.Name = "Label9"
        Me.Label9.Size = New System.Drawing.Size(98, 13)
        Me.Label9.TabIndex = 18
        Me.Label9.Text = "Combination Factor"
        '
        'TerrainCategoryCombo
        '
        Me.TerrainCategoryCombo.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.TerrainCategoryCombo.DropDownWidth = 200
        Me.TerrainCategoryCombo.FormattingEnabled = True
        Me.TerrainCategoryCombo.Location = New System.Drawing.Point(134, 58)
        Me.TerrainCategoryCombo.Name = "TerrainCategoryCombo"
        Me.TerrainCategoryCombo.Size = New System.Drawing.Size(66, 21)
        Me.TerrainCategoryCombo.TabIndex = 21
        '
        'RiskCoeffCombo
        '
        Me.RiskCoeffCombo.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.RiskCoeffCombo.DropDownWidth = 200
        Me.RiskCoeffCombo.FormattingEnabled = True
        Me.RiskCoeffCombo.Items.AddRange(New Object() {"All General Buildings", "Temporary Structures", "Low Hazard Structures - Farm Buildings", "Important Buildings - Hospital"})
        Me.RiskCoeffCombo.Location = New System.Drawing.Point(134, 31)
        Me.RiskCoeffCombo.Name = "RiskCoeffCombo"
        Me.RiskCoeffCombo.Size = New System.Drawing.Size(66, 21)
        Me.RiskCoeffCombo.TabIndex = 22
        '
        'BasicWindSpeedCombo
        '
        Me.BasicWindSpeedCombo.DropDownWidth = 66
        Me.BasicWindSpeedCombo.FormattingEnabled = True
        Me.BasicWindSpeedCombo.Items.AddRange(New Object() {"33", "39", "44", "47", "50", "55"})
        Me.BasicWindSpeedCombo.Location = New System.Drawing.Point(134, 7)
        Me.BasicWindSpeedCombo.Name = "BasicWindSpeedCombo"
        Me.BasicWindSpeedCombo.Size = New System.Drawing.Size(66, 21)
        Me.BasicWindSpeedCombo.TabIndex = 23
        '
        'k4Combo
        '
        Me.k4Combo.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.k4Combo.DropDownWidth = 200
        Me.k4Combo.FormattingEnabled = True
        Me.k4Combo.Location = New System.Drawing.Point(134, 136)
        Me.k4Combo.Name = "k4Combo"
        Me.k4Combo.Size = New System.Drawing.Size(66, 21)
        Me.k4Combo.TabIndex = 24
        '
        'kdCombo
        '
        Me.kdCombo.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.kdCombo.DropDownWidth = 150
        Me.kdCombo.FormattingEnabled = True
        Me.kdCombo.Location = New System.Drawing.Point(134, 190)
        Me.kdCombo.Name = "kdCombo"
        Me.kdCombo.Size = New System.Drawing.Size(66, 21)
        Me.kdCombo.TabIndex = 25
        '
        'kaCombo
        '
        Me.kaCombo.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.kaCombo.DropDownWidth = 150
        Me.kaCombo.FormattingEnabled = True
        Me.kaCombo.Location = New System.Drawing.Point(134, 217)
        Me.kaCombo.Name = "kaCombo"
        Me.kaCombo.Size = New System.Drawing.Size(66, 21)
        Me.kaCombo.TabIndex = 26
        '
        'kcCombo
        '
        Me.kcCombo.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.kcCombo.FormattingEnabled = True
        Me.kcCombo.Items.AddRange(New Object() {"1.0", "0.9"})
        Me.kcCombo.Location = New System.Drawing.Point(134, 243)
        Me.kcCombo.Name = "kcCombo"
        Me.kcCombo.Size = New System.Drawing.Size(66, 21)
        Me.kcCombo.TabIndex = 27
        '
        'DataGridView1
        '
        Me.DataGridView1.AutoSizeColumnsMode = System.Windows.Forms.DataGridViewAutoSizeColumnsMode.ColumnHeader
        Me.DataGridView1.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.DataGridView1.Location = New System.Drawing.Point(235, 12)
        Me.DataGridView1.Name = "DataGridView1"
        Me.DataGridView1.Size = New System.Drawing.Size(243, 313)
        Me.DataGridView1.TabIndex = 28
        '
        'Button2
        '
        Me.Button2.Location = New System.Drawing.Point(309, 331)
        Me.Button2.Name = "Button2"
        Me.Button2.Size = New System.Drawing.Size(72, 27)
        Me.Button2.TabIndex = 29
        Me.Button2.Text = "Exposure"
        Me.Button2.UseVisualStyleBackColor = True
        '
        'ComboBox1
        '
        Me.ComboBox1.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.ComboBox1.DropDownWidth = 200
        Me.ComboBox1.FormattingEnabled = True
        Me.ComboBox1.Items.AddRange(New Object() {"General Openings", "One Side Opening >20% Wall Area"})
        Me.ComboBox1.Location = New System.Drawing.Point(570, 51)
        Me.ComboBox1.Name = "ComboBox1"
        Me.ComboBox1.Size = New System.Drawing.Size(89, 21)
        Me.ComboBox1.TabIndex = 30
        '
        'Label6
        '
        Me.Label6.AutoSize = True
        Me.Label6.Location = New System.Drawing.Point(489, 57)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(75, 13)
        Me.Label6.TabIndex = 31
        Me.Label6.Text = "Opening Sizes"
        '
        'ComboBox2
        '
        Me.ComboBox2.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.ComboBox2.DropDownWidth = 89
        Me.ComboBox2.FormattingEnabled = True
        Me.ComboBox2.Location = New System.Drawing.Point(665, 51)
        Me.ComboBox2.Name = "ComboBox2"
        Me.ComboBox2.Size = New System.Drawing.Size(89, 21)
        Me.ComboBox2.TabIndex = 32
        '
        'Label10
        '
        Me.Label10.AutoSize = True
        Me.Label10.Location = New System.Drawing.Point(489, 31)
        Me.Label10.Name = "Label10"
        Me.Label10.Size = New System.Drawing.Size(100, 13)
        Me.Label10.TabIndex = 33
        Me.Label10.Text = "Internal Coefficients"
        '
        'Label12
        '
        Me.Label12.AutoSize = True
        Me.Label12.Location = New System.Drawing.Point(492, 184)
        Me.Label12.Name = "Label12"
        Me.Label12.Size = New System.Drawing.Size(82, 13)
        Me.Label12.TabIndex = 37
        Me.Label12.Text = "Net Coefficients"
        '
        'BuildingSizeL
        '
        Me.BuildingSizeL.Location = New System.Drawing.Point(492, 132)
        Me.BuildingSizeL.Name = "BuildingSizeL"
        Me.BuildingSizeL.Size = New System.Drawing.Size(41, 20)
        Me.BuildingSizeL.TabIndex = 38
        Me.BuildingSizeL.Text = "15"
        '
        'Label13
        '
        Me.Label13.AutoSize = True
        Me.Label13.Location = New System.Drawing.Point(489, 112)
        Me.Label13.Name = "Label13"
        Me.Label13.Size = New System.Drawing.Size(63, 13)
        Me.Label13.TabIndex = 39
        Me.Label13.Text = "L in m (L>B)"
        '
        'Label15
        '
        Me.Label15.AutoSize = True
        Me.Label15.Location = New System.Drawing.Point(567, 112)
        Me.Label15.Name = "Label15"
        Me.Label15.Size = New System.Drawing.Size(65, 13)
        Me.Label15.TabIndex = 41
        Me.Label15.Text = "B or W in m "
        '
        'Label16
        '
        Me.Label16.AutoSize = True
        Me.Label16.Location = New System.Drawing.Point(662, 112)
        Me.Label16.Name = "Label16"
        Me.Label16.Size = New System.Drawing.Size(100, 13)
        Me.Label16.TabIndex = 42
        Me.Label16.Text = "Building Height in m"
        '
        'BuildingSizeB
        '
        Me.BuildingSizeB.Location = New System.Drawing.Point(570, 132)
        Me.BuildingSizeB.Name = "BuildingSizeB"
        Me.BuildingSizeB.Size = New System.Drawing.Size(41, 20)
        Me.BuildingSizeB.TabIndex = 43
        Me.BuildingSizeB.Text = "10"
        '
        'BuildingHeight
        '
        Me.BuildingHeight.Location = New System.Drawing.Point(665, 132)
        Me.BuildingHeight.Name = "BuildingHeight"
        Me.BuildingHeight.Size = New System.Drawing.Size(41, 20)
        Me.BuildingHeight.TabIndex = 44
        Me.BuildingHeight.Text = "20"
        '
        'EvaluateButton
        '
        Me.EvaluateButton.Location = New System.Drawing.Point(732, 180)
        Me.EvaluateButton.Name = "EvaluateButton"
        Me.EvaluateButton.Size = New System.Drawing.Size(77, 27)
        Me.EvaluateButton.TabIndex = 45
        Me.EvaluateButton.Text = "Evaluate"
        Me.EvaluateButton.UseVisualStyleBackColor = True
        '
        'CpeWallA
        '
        Me.CpeWallA.AutoSize = True
        Me.CpeWallA.Location = New System.Drawing.Point(98, 74)
        Me.CpeWallA.Name = "CpeWallA"
        Me.CpeWallA.Size = New System.Drawing.Size(13, 13)
        Me.CpeWallA.TabIndex = 46
        Me.CpeWallA.Text = "0"
        '
        'CpeWallC
        '
        Me.CpeWallC.AutoSize = True
        Me.CpeWallC.Location = New System.Drawing.Point(156, 25)
        Me.CpeWallC.Name = "CpeWallC"
        Me.CpeWallC.Size = New System.Drawing.Size(13, 13)
        Me.CpeWallC.TabIndex = 47
        Me.CpeWallC.Text = "0"
        '
        'CpeWallD
        '
        Me.CpeWallD.AutoSize = True
        Me.CpeWallD.Location = New System.Drawing.Point(156, 117)
        Me.CpeWallD.Name = "CpeWallD"
        Me.CpeWallD.Size = New System.Drawing.Size(13, 13)
        Me.CpeWallD.TabIndex = 48
        Me.CpeWallD.Text = "0"
        '
        'CpeWallB
        '
        Me.CpeWallB.AutoSize = True
        Me.CpeWallB.Location = New System.Drawing.Point(219, 74)
        Me.CpeWallB.Name = "CpeWallB"
        Me.CpeWallB.Size = New System.Drawing.Size(13, 13)
        Me.CpeWallB.TabIndex = 49
        Me.CpeWallB.Text = "0"
        '
        'CpiTextBox
        '
        Me.CpiTextBox.Location = New System.Drawing.Point(808, 50)
        Me.CpiTextBox.Name = "CpiTextBox"
        Me.CpiTextBox.ReadOnly = True
        Me.CpiTextBox.Size = New System.Drawing.Size(41, 20)
        Me.CpiTextBox.TabIndex = 50
        '
        'ComboBox3
        '
        Me.ComboBox3.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.ComboBox3.DropDownWidth = 150
        Me.ComboBox3.FormattingEnabled = True
        Me.ComboBox3.Location = New System.Drawing.Point(665, 78)
        Me.ComboBox3.Name = "ComboBox3"
        Me.ComboBox3.Size = New System.Drawing.Size(89, 21)
        Me.ComboBox3.TabIndex = 51
        '
        'ComboBox4
        '
        Me.ComboBox4.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.ComboBox4.DropDownWidth = 150
        Me.ComboBox4.FormattingEnabled = True
        Me.ComboBox4.Location = New System.Drawing.Point(760, 78)
        Me.ComboBox4.Name = "ComboBox4"
        Me.ComboBox4.Size = New System.Drawing.Size(89, 21)
        Me.ComboBox4.TabIndex = 52
        '
        'Panel1
        '
        Me.Panel1.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.Panel1.Controls.Add(Me.CpeWallB)
        Me.Panel1.Controls.Add(Me.CpeWallD)
        Me.Panel1.Controls.Add(Me.CpeWallC)
        Me.Panel1.Controls.Add(Me.CpeWallA)
        Me.Panel1.Location = New System.Drawing.Point(492, 218)
        Me.Panel1.Name = "Panel1"
        Me.Panel1.Size = New System.Drawing.Size(317, 184)
        Me.Panel1.TabIndex = 53
        '
        'WindAngleTextBox
        '
        Me.WindAngleTextBox.Location = New System.Drawing.Point(777, 132)
        Me.WindAngleTextBox.Name = "WindAngleTextBox"
        Me.WindAngleTextBox.Size = New System.Drawing.Size(59, 20)
        Me.WindAngleTextBox.TabIndex = 54
        Me.WindAngleTextBox.Text = "0"
        '
        'Label11
        '
        Me.Label11.AutoSize = True
        Me.Label11.Location = New System.Drawing.Point(774, 112)
        Me.Label11.Name = "Label11"
        Me.Label11.Size = New System.Drawing.Size(62, 13)
        Me.Label11.TabIndex = 55
        Me.Label11.Text = "Wind Angle"
        '
        'Label14
        '
        Me.Label14.AutoSize = True
        Me.Label14.Location = New System.Drawing.Point(611, 15)
        Me.Label14.Name = "Label14"
        Me.Label14.Size = New System.Drawing.Size(173, 13)
        Me.Label14.TabIndex = 56
        Me.Label14.Text = "Rectangular Building Wall Cladding"
        '
        'Label17
        '
        Me.Label17.AutoSize = True
        Me.Label17.Location = New System.Drawing.Point(987, 15)
        Me.Label17.Name = "Label17"
        Me.Label17.Size = New System.Drawing.Size(66, 13)
        Me.Label17.TabIndex = 57
        Me.Label17.Text = "Sloped Roof"
        '
        'SlopedRoofComboBox
        '
        Me.SlopedRoofComboBox.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.SlopedRoofComboBox.FormattingEnabled = True
        Me.SlopedRoofComboBox.Items.AddRange(New Object() {"Pitched Roof", "Monoslope Roof"})
        Me.SlopedRoofComboBox.Location = New System.Drawing.Point(923, 51)
        Me.SlopedRoofComboBox.Name = "SlopedRoofComboBox"
        Me.SlopedRoofComboBox.Size = New System.Drawing.Size(89, 21)
        Me.SlopedRoofComboBox.TabIndex = 58
        '
        'Label18
        '
        Me.Label18.AutoSize = True
        Me.Label18.Location = New System.Drawing.Point(1036, 57)
        Me.Label18.Name = "Label18"
        Me.Label18.Size = New System.Drawing.Size(60, 13)
        Me.Label18.TabIndex = 60
        Me.Label18.Text = "Roof Angle"
        '
        'RoofAngleTextBox
        '
        Me.RoofAngleTextBox.Location = New System.Drawing.Point(1102, 54)
        Me.RoofAngleTextBox.Name = "RoofAngleTextBox"
        Me.RoofAngleTextBox.Size = New System.Drawing.Size(59, 20)
        Me.RoofAngleTextBox.TabIndex = 59
        Me.RoofAngleTextBox.Text = "15"
        '
        'Label19
        '
        Me.Label19.AutoSize = True
        Me.Label19.Location = New System.Drawing.Point(886, 57)
        Me.Label19.Name = "Label19"
        Me.Label19.Size = New System.Drawing.Size(31, 13)
        Me.Label19.TabIndex = 61
        Me.Label19.Text = "Type"
        '
        'Panel2
        '
        Me.Panel2.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.Panel2.Controls.Add(Me.CpeRoofH)
        Me.Panel2.Controls.Add(Me.CpeRoofF)
        Me.Panel2.Controls.Add(Me.CpeRoofG)
        Me.Panel2.Controls.Add(Me.CpeRoofE)
        Me.Panel2.Location = New System.Drawing.Point(842, 155)
        Me.Panel2.Name = "Panel2"
        Me.Panel2.Size = New System.Drawing.Size(368, 247)
        Me.Panel2.TabIndex = 54
        '
        'CpeRoofH
        '
        Me.CpeRoofH.AutoSize = True
        Me.CpeRoofH.Location = New System.Drawing.Point(217, 88)
        Me.CpeRoofH.Name = "CpeRoofH"
        Me.CpeRoofH.Size = New System.Drawing.Size(13, 13)
        Me.CpeRoofH.TabIndex = 49
        Me.CpeRoofH.Text = "0"
        '
        'CpeRoofF
        '
        Me.CpeRoofF.AutoSize = True
        Me.CpeRoofF.Location = New System.Drawing.Point(121, 88)
        Me.CpeRoofF.Name = "CpeRoofF"
        Me.CpeRoofF.Size = New System.Drawing.Size(13, 13)
        Me.CpeRoofF.TabIndex = 48
        Me.CpeRoofF.Text = "0"
        '
        'CpeRoofG
        '
        Me.CpeRoofG.AutoSize = True
        Me.CpeRoofG.Location = New System.Drawing.Point(217, 39)
        Me.CpeRoofG.Name = "CpeRoofG"
        Me.CpeRoofG.Size = New System.Drawing.Size(13, 13)
        Me.CpeRoofG.TabIndex = 47
        Me.CpeRoofG.Text = "0"
        '
        'CpeRoofE
        '
        Me.CpeRoofE.AutoSize = True
        Me.CpeRoofE.Location = New System.Drawing.Point(121, 39)
        Me.CpeRoofE.Name = "CpeRoofE"
        Me.CpeRoofE.Size = New System.Drawing.Size(13, 13)
        Me.CpeRoofE.TabIndex = 46
        Me.CpeRoofE.Text = "0"
        '
        'Panel3
        '
        Me.Panel3.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.Panel3.Controls.Add(Me.CpeMonoL)
        Me.Panel3.Controls.Add(Me.CpeMonoH)
        Me.Panel3.Location = New System.Drawing.Point(842, 155)
        Me.Panel3.Name = "Panel3"
        Me.Panel3.Size = New System.Drawing.Size(380, 247)
        Me.Panel3.TabIndex = 55
        '
        'CpeMonoL
        '
        Me.CpeMonoL.AutoSize = True
        Me.CpeMonoL.Location = New System.Drawing.Point(202, 60)
        Me.CpeMonoL.Name = "CpeMonoL"
        Me.CpeMonoL.Size = New System.Drawing.Size(13, 13)
        Me.CpeMonoL.TabIndex = 47
        Me.CpeMonoL.Text = "0"
        '
        'CpeMonoH
        '
        Me.CpeMonoH.AutoSize = True
        Me.CpeMonoH.Location = New System.Drawing.Point(106, 60)
        Me.CpeMonoH.Name = "CpeMonoH"
        Me.CpeMonoH.Size = New System.Drawing.Size(13, 13)
        Me.CpeMonoH.TabIndex = 46
        Me.CpeMonoH.Text = "0"
        '
        'InvertWind
        '
        Me.InvertWind.AutoSize = True
        Me.InvertWind.Location = New System.Drawing.Point(1039, 91)
        Me.InvertWind.Name = "InvertWind"
        Me.InvertWind.Size = New System.Drawing.Size(81, 17)
        Me.InvertWind.TabIndex = 62
        Me.InvertWind.Text = "Invert Wind"
        Me.InvertWind.UseVisualStyleBackColor = True
        '
        'Button5
        '
        Me.Button5.Location = New System.Drawing.Point(7, 404)
        Me.Button5.Name = "Button5"
        Me.Button5.Size = New System.Drawing.Size(68, 20)
        Me.Button5.TabIndex = 64
        Me.Button5.Text = "Contact Us"
        Me.Button5.UseVisualStyleBackColor = True
        '
        'Label20
        '
        Me.Label20.AutoSize = True
        Me.Label20.Location = New System.Drawing.Point(814, 31)
        Me.Label20.Name = "Label20"
        Me.Label20.Size = New System.Drawing.Size(22, 13)
        Me.Label20.TabIndex = 65
        Me.Label20.Text = "Cpi"
        '
        'HintHelp1
        '
        Me.HintHelp1.Image = Global.Purlin_Design.My.Resources.Resources.InfoR
        Me.HintHelp1.Location = New System.Drawing.Point(206, 7)
        Me.HintHelp1.Name = "HintHelp1"
        Me.HintHelp1.Size = New System.Drawing.Size(23, 23)
        Me.HintHelp1.TabIndex = 66
        Me.HintHelp1.UseVisualStyleBackColor = True
        '
        'HintHelp2
        '
        Me.HintHelp2.Image = Global.Purlin_Design.My.Resources.Resources.InfoR
        Me.HintHelp2.Location = New System.Drawing.Point(614, 130)
        Me.HintHelp2.Name = "HintHelp2"
        Me.HintHelp2.Size = New System.Drawing.Size(23, 23)
        Me.HintHelp2.TabIndex = 67
        Me.HintHelp2.UseVisualStyleBackColor = True
        '
        'OverhangMono
        '
        Me.OverhangMono.Location = New System.Drawing.Point(889, 133)
        Me.OverhangMono.Name = "OverhangMono"
        Me.OverhangMono.Size = New System.Drawing.Size(41, 20)
        Me.OverhangMono.TabIndex = 69
        Me.OverhangMono.Text = "1"
        '
        'OverhangMonoLabel
        '
        Me.OverhangMonoLabel.AutoSize = True
        Me.OverhangMonoLabel.Location = New System.Drawing.Point(886, 113)
        Me.OverhangMonoLabel.Name = "OverhangMonoLabel"
        Me.OverhangMonoLabel.Size = New System.Drawing.Size(144, 13)
        Me.OverhangMonoLabel.TabIndex = 68
        Me.OverhangMonoLabel.Text = "Over Hangs Extra Width in m"
        '
        'TransferLabel
        '
        Me.TransferLabel.AutoSize = True
        Me.TransferLabel.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TransferLabel.ForeColor = System.Drawing.Color.Red
        Me.TransferLabel.Location = New System.Drawing.Point(191, 407)
        Me.TransferLabel.Name = "TransferLabel"
        Me.TransferLabel.Size = New System.Drawing.Size(287, 20)
        Me.TransferLabel.TabIndex = 70
        Me.TransferLabel.Text = "Close this Form to Transfer Values"
        Me.TransferLabel.Visible = False
        '
        'WindLoad
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(1174, 436)
        Me.Controls.Add(Me.TransferLabel)
        Me.Controls.Add(Me.OverhangMono)
        Me.Controls.Add(Me.OverhangMonoLabel)
        Me.Controls.Add(Me.HintHelp2)
        Me.Controls.Add(Me.HintHelp1)
        Me.Controls.Add(Me.Label20)
        Me.Controls.Add(Me.Button5)
        Me.Controls.Add(Me.InvertWind)
        Me.Controls.Add(Me.Panel3)
        Me.Controls.Add(Me.Panel2)
        Me.Controls.Add(Me.Label19)
        Me.Controls.Add(Me.Label18)
        Me.Controls.Add(Me.RoofAngleTextBox)
        Me.Controls.Add(Me.SlopedRoofComboBox)
        Me.Controls.Add(Me.Label17)
        Me.Controls.Add(Me.Label14)
        Me.Controls.Add(Me.Label11)
        Me.Controls.Add(Me.WindAngleTextBox)
        Me.Controls.Add(Me.Panel1)
        Me.Controls.Add(Me.ComboBox4)
        Me.Controls.Add(Me.ComboBox3)
        Me.Controls.Add(Me.CpiTextBox)
        Me.Controls.Add(Me.EvaluateButton)
        Me.Controls.Add(Me.BuildingHeight)
        Me.Controls.Add(Me.BuildingSizeB)
        Me.Controls.Add(Me.Label16)
        Me.Controls.Add(Me.Label15)
        Me.Controls.Add(Me.Label13)
        Me.Controls.Add(Me.BuildingSizeL)
        Me.Controls.Add(Me.Label12)
        Me.Controls.Add(Me.Label10)
        Me.Controls.Add(Me.ComboBox2)
        Me.Controls.Add(Me.Label6)
        Me.Controls.Add(Me.ComboBox1)
        Me.Controls.Add(Me.Button2)
        Me.Controls.Add(Me.DataGridView1)
        Me.Controls.Add(Me.kcCombo)
        Me.Controls.Add(Me.kaCombo)
        Me.Controls.Add(Me.kdCombo)
        Me.Controls.Add(Me.k4Combo)
        Me.Controls.Add(Me.BasicWindSpeedCombo)
        Me.Controls.Add(Me.RiskCoeffCombo)
        Me.Controls.Add(Me.TerrainCategoryCombo)
        Me.Controls.Add(Me.Label9)
        Me.Controls.Add(Me.Label8)
        Me.Controls.Add(Me.Label7)
        Me.Controls.Add(Me.Label5)
        Me.Controls.Add(Me.Label4)
        Me.Controls.Add(Me.k3TextBox)
        Me.Controls.Add(Me.Label3)
        Me.Controls.Add(Me.Label2)
        Me.Controls.Add(Me.Label1)
        Me.Controls.Add(Me.GenerateButton)
        Me.Name = "WindLoad"
        Me.Text = "Wind Load"
        CType(Me.DataGridView1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.Panel1.ResumeLayout(False)
        Me.Panel1.PerformLayout()
        Me.Panel2.ResumeLayout(False)
        Me.Panel2.PerformLayout()
        Me.Panel3.ResumeLayout(False)
        Me.Panel3.PerformLayout()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub

    Friend WithEvents GenerateButton As Button
    Friend WithEvents Label1 As Label
    Friend WithEvents Label2 As Label
    Friend WithEvents Label3 As Label
    Friend WithEvents Label4 As Label
    Friend WithEvents k3TextBox As TextBox
    Friend WithEvents Label5 As Label
    Friend WithEvents Label7 As Label
    Friend WithEvents Label8 As Label
    Friend WithEvents Label9 As Label
    Friend WithEvents TerrainCategoryCombo As ComboBox
    Friend WithEvents RiskCoeffCombo As ComboBox
    Friend WithEvents BasicWindSpeedCombo As ComboBox
    Friend WithEvents k4Combo As ComboBox
    Friend WithEvents kdCombo As ComboBox
    Friend WithEvents kaCombo As ComboBox
    Friend WithEvents kcCombo As ComboBox
    Friend WithEvents DataGridView1 As DataGridView
    Friend WithEvents Button2 As Button
    Friend WithEvents ComboBox1 As ComboBox
    Friend WithEvents Label6 As Label
    Friend WithEvents ComboBox2 As ComboBox
    Friend WithEvents Label10 As Label
    Friend WithEvents Label12 As Label
    Friend WithEvents BuildingSizeL As TextBox
    Friend WithEvents Label13 As Label
    Friend WithEvents Label15 As Label
    Friend WithEvents Label16 As Label
    Friend WithEvents BuildingSizeB As TextBox
    Friend WithEvents BuildingHeight As TextBox
    Friend WithEvents EvaluateButton As Button
    Friend WithEvents CpeWallA As Label
    Friend WithEvents CpeWallC As Label
    Friend WithEvents CpeWallD As Label
    Friend WithEvents CpeWallB As Label
    Friend WithEvents CpiTextBox As TextBox
    Friend WithEvents ComboBox3 As ComboBox
    Friend WithEvents ComboBox4 As ComboBox
    Friend WithEvents Panel1 As Panel
    Friend WithEvents WindAngleTextBox As TextBox
    Friend WithEvents Label11 As Label
    Friend WithEvents Label14 As Label
    Friend WithEvents Label17 As Label
    Friend WithEvents SlopedRoofComboBox As ComboBox
    Friend WithEvents Label18 As Label
    Friend WithEvents RoofAngleTextBox As TextBox
    Friend WithEvents Label19 As Label
    Friend WithEvents Panel2 As Panel
    Friend WithEvents CpeRoofH As Label
    Friend WithEvents CpeRoofF As Label
    Friend WithEvents CpeRoofG As Label
    Friend WithEvents CpeRoofE As Label
    Friend WithEvents Panel3 As Panel
    Friend WithEvents CpeMonoH As Label
    Friend WithEvents CpeMonoL As Label
    Friend WithEvents InvertWind As CheckBox
    Friend WithEvents Button5 As Button
    Friend WithEvents Label20 As Label
    Friend WithEvents HintHelp1 As Button
    Friend WithEvents ToolTip1 As ToolTip
    Friend WithEvents HintHelp2 As Button
    Friend WithEvents OverhangMono As TextBox
    Friend WithEvents OverhangMonoLabel As Label
    Friend WithEvents TransferLabel As Label
End Class
