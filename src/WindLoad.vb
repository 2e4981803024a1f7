' A Windows form that takes wind and building inputs, builds a pressure-versus-height table, and
' works out external and internal pressure coefficients for the walls and for either a pitched or
' a mono-slope roof. Generate fills the grid through GeneratePressureTable. Evaluate derives Cpi,
' fills CpeWall and CpeRoof, writes each zone as Cpe+Cpi and Cpe−Cpi, and draws the matching
' panel. The text-changed handlers reset out-of-range wind speed, wind angle and roof angle
' entries. Both buttons are clicked in order whenever the form is activated, and once more on
' closing before the results go to Import_Wind.
Imports System.ComponentModel

Public Class WindLoad


    ''' <summary>
    ''' External pressure coefficients for the wall zones, keyed "A" to "D" and replaced on every
    ''' Evaluate.
    ''' </summary>
    Private CpeWall As Dictionary(Of String, Double)


    ''' <summary>
    ''' Roof external coefficients keyed by zone letter: "H" and "L" for a mono-slope roof, "E" to
    ''' "H" for a pitched one. Evaluate replaces it, and closing reads it through MaxCoeff.
    ''' </summary>
    Private CpeRoof As Dictionary(Of String, Double)

    ''' <summary>
    ''' Internal pressure coefficient, converted from the CpiTextBox text in Evaluate and both added
    ''' to and subtracted from every Cpe shown.
    ''' </summary>
    Private Cpi As Single

    Private Sub GenerateButton_Click(sender As Object, e As EventArgs) Handles GenerateButton.Click
        ' Text shorter than two characters cannot lie in the 33 to 55 range, so it is replaced by
        ' the lowest allowed speed. Setting it also fires the speed check, which accepts 33.
        If BasicWindSpeedCombo.Text.Length < 2 Then
            BasicWindSpeedCombo.Text = 33
        End If
        GeneratePressureTable(BasicWindSpeedCombo.Text, RiskCoeffCombo.SelectedIndex, TerrainCategoryCombo.SelectedValue, k3TextBox.Text, k4Combo.SelectedValue, kdCombo.SelectedValue, kaCombo.SelectedValue, kcCombo.SelectedItem.ToString)
        DataGridView1.DataSource = PressureHeightTable
    End Sub

    Private Sub WindLoad_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        InitialiseTables()
        RoofAngleTextBox.Text = PRoofAngle
        TerrainCategoryCombo.SelectedIndex = 0
        RiskCoeffCombo.SelectedIndex = 0
        BasicWindSpeedCombo.SelectedIndex = 0
        k4Combo.SelectedIndex = 0
        kdCombo.SelectedIndex = 0
        kaCombo.SelectedIndex = 0
        kcCombo.SelectedIndex = 0
        ComboBox1.SelectedIndex = 0
        ComboBox2.SelectedIndex = 0
        ComboBox3.SelectedIndex = 0
        ComboBox4.SelectedIndex = 0
        SlopedRoofComboBox.SelectedIndex = 0
        ' Both drawing panels are placed directly on the form, and only one is shown at a time.
        ' The pitched panel (Panel2) is the default.
        Panel2.Parent = Me
        Panel3.Parent = Me
        Panel2.Visible = True
        Panel3.Visible = False
        ' The Graphics objects are taken once here and kept for the drawing routines that Evaluate
        ' calls.
        Graphics1 = Panel1.CreateGraphics
        Graphics2 = Panel2.CreateGraphics
        Graphics3 = Panel3.CreateGraphics
        ToolTip1.SetToolTip(HintHelp1, "Speed can be manually entered")
        ToolTip1.SetToolTip(HintHelp2, "Excluding Projected part of Roof")
        Start.Close()
    End Sub

    Private Sub Button2_Click(sender As Object, e As EventArgs) Handles Button2.Click
        MsgBox(" For Exposure value refer IS 875-3:2015 page 11 solidity Ratio")
    End Sub

    Private Sub ComboBox1_SelectedIndexChanged(sender As Object, e As EventArgs) Handles ComboBox1.SelectedIndexChanged
        ' Index 1 takes Cpi from the wall-opening choices in ComboBox3 and ComboBox4. Any other
        ' index takes it straight from ComboBox2, matching the branch in Evaluate.
        If ComboBox1.SelectedIndex = 1 Then
            ComboBox2.Visible = False
            ComboBox3.Visible = True
            ComboBox4.Visible = True
        Else
            ComboBox2.Visible = True
            ComboBox3.Visible = False
            ComboBox4.Visible = False
        End If
    End Sub

    Private Sub EvaluateButton_Click(sender As Object, e As EventArgs) Handles EvaluateButton.Click
        ' The sizes are compared as text, so 10 and 10.0 do not count as equal. When they match,
        ' ComboBox3 is forced to index 2 before Cpi is worked out.
        If BuildingSizeL.Text = BuildingSizeB.Text Then ComboBox3.SelectedIndex = 2
        If ComboBox1.SelectedIndex = 1 Then
            CpiTextBox.Text = CpiWallOpening(ComboBox3.SelectedValue, ComboBox4.SelectedValue)
        Else
            CpiTextBox.Text = ComboBox2.SelectedValue
        End If

        CpeWall = CpeWallRectangularClad(BuildingSizeL.Text, BuildingSizeB.Text, BuildingHeight.Text, WindAngleTextBox.Text)
        ' Cpi has to be set before the zone labels below, which show Cpe+Cpi , Cpe−Cpi rounded to
        ' three places. For Cpe −0.5 and Cpi 0.2 a label reads "-0.3 , -0.7".
        Cpi = CpiTextBox.Text

        CpeWallA.Text = "A " + Math.Round((CpeWall("A") + Cpi), 3).ToString + " , " + Math.Round((CpeWall("A") - Cpi), 3).ToString
        CpeWallB.Text = "B " + Math.Round((CpeWall("B") + Cpi), 3).ToString + " , " + Math.Round((CpeWall("B") - Cpi), 3).ToString
        CpeWallC.Text = "C " + Math.Round((CpeWall("C") + Cpi), 3).ToString + " , " + Math.Round((CpeWall("C") - Cpi), 3).ToString
        CpeWallD.Text = "D " + Math.Round((CpeWall("D") + Cpi), 3).ToString + " , " + Math.Round((CpeWall("D") - Cpi), 3).ToString
        RectWallGraphics(WindAngleTextBox.Text)

        If SlopedRoofComboBox.SelectedIndex <> 0 Then
            Panel2.Visible = False
            Panel3.Visible = True

            ' The mono-slope roof is evaluated on width B plus the overhang, so a width of 10 with
            ' an overhang of 1 is passed as 11.
            CpeRoof = CpeMonoRoof(BuildingHeight.Text, CSng(BuildingSizeB.Text) + CSng(OverhangMono.Text), RoofAngleTextBox.Text, WindAngleTextBox.Text, InvertWind.Checked)

            ' With the wind inverted the labels swap roles: CpeMonoL shows zone H and CpeMonoH
            ' shows zone L.
            If InvertWind.Checked = True Then

                CpeMonoL.Text = "H " + Math.Round((CpeRoof("H") + Cpi), 3).ToString + " , " + Math.Round((CpeRoof("H") - Cpi), 3).ToString
                CpeMonoH.Text = "L " + Math.Round((CpeRoof("L") + Cpi), 3).ToString + " , " + Math.Round((CpeRoof("L") - Cpi), 3).ToString
            Else
                CpeMonoH.Text = "H " + Math.Round((CpeRoof("H") + Cpi), 3).ToString + " , " + Math.Round((CpeRoof("H") - Cpi), 3).ToString
                CpeMonoL.Text = "L " + Math.Round((CpeRoof("L") + Cpi), 3).ToString + " , " + Math.Round((CpeRoof("L") - Cpi), 3).ToString
            End If

            MonoGraphics(WindAngleTextBox.Text, InvertWind.Checked)
        Else
            Panel2.Visible = True
            Panel3.Visible = False
            CpeRoof = CpePitchedRoof(BuildingSizeB.Text, BuildingHeight.Text, RoofAngleTextBox.Text, WindAngleTextBox.Text)

            CpeRoofE.Text = "E " + Math.Round((CpeRoof("E") + Cpi), 3).ToString + " , " + Math.Round((CpeRoof("E") - Cpi), 3).ToString
            CpeRoofF.Text = "F " + Math.Round((CpeRoof("F") + Cpi), 3).ToString + " , " + Math.Round((CpeRoof("F") - Cpi), 3).ToString
            CpeRoofG.Text = "G " + Math.Round((CpeRoof("G") + Cpi), 3).ToString + " , " + Math.Round((CpeRoof("G") - Cpi), 3).ToString
            CpeRoofH.Text = "H " + Math.Round((CpeRoof("H") + Cpi), 3).ToString + " , " + Math.Round((CpeRoof("H") - Cpi), 3).ToString

            PitchedGraphics(WindAngleTextBox.Text)
        End If

    End Sub

    Private Sub WindAngleTextBox_TextChanged(sender As Object, e As EventArgs) Handles WindAngleTextBox.TextChanged
        If WindAngleTextBox.TextLength <> 0 Then
            ' Entries above 90 are reset to 0. Setting the text raises this handler again, where 0
            ' passes and the recursion stops. Empty text is skipped so the box can be cleared
            ' while typing.
            If WindAngleTextBox.Text > 90 Then
                MsgBox("Input angle between 0 to 90°")
                WindAngleTextBox.Text = 0
            End If
        End If
    End Sub

    Private Sub RoofAngleTextBox_TextChanged(sender As Object, e As EventArgs) Handles RoofAngleTextBox.TextChanged
        If RoofAngleTextBox.TextLength <> 0 Then
            ' Mono-slope roofs (any index but 0) allow at most 30° and pitched roofs 60°. An angle
            ' of 45 is kept for a pitched roof but reset to 0 for a mono-slope one.
            If SlopedRoofComboBox.SelectedIndex <> 0 Then
                If RoofAngleTextBox.Text > 30 Then
                    MsgBox("Error check Roof Angle max 30° ,refer Table 7 IS 857-3:2015")
                    RoofAngleTextBox.Text = 0
                End If

            Else
                If RoofAngleTextBox.Text > 60 Then
                    MsgBox("Error check Roof Angle max 60° ,refer Table 6 IS 857-3:2015")
                    RoofAngleTextBox.Text = 0
                End If

            End If
            ' WRoofAngle is set after the check, so it receives the reset 0 rather than a rejected
            ' angle.
            WRoofAngle = RoofAngleTextBox.Text
        End If
    End Sub

    Private Sub SlopedRoofComboBox_SelectedIndexChanged(sender As Object, e As EventArgs) Handles SlopedRoofComboBox.SelectedIndexChanged
        If SlopedRoofComboBox.SelectedIndex <> 0 Then
            InvertWind.Visible = True
            OverhangMono.Visible = True
            OverhangMonoLabel.Visible = True
        Else
            InvertWind.Visible = False
            OverhangMono.Visible = False
            OverhangMonoLabel.Visible = False
        End If
        ' The roof angle is checked again against the limit of the roof type now chosen.
        RoofAngleTextBox_TextChanged(sender, e)

    End Sub

    Private Sub Button5_Click(sender As Object, e As EventArgs) Handles Button5.Click
        MsgBox("Contact us at 0000000000 or support@mail.example")

    End Sub

    Private Sub BasicWindSpeedCombo_TextChanged(sender As Object, e As EventArgs) Handles BasicWindSpeedCombo.TextChanged
        ' One-character text is not checked, so typing the first digit of 40 raises no message.
        ' From the second character on, a value such as 60 is rejected and replaced by 33.
        If BasicWindSpeedCombo.Text.Length > 1 Then
            If Not (CSng(BasicWindSpeedCombo.Text) >= 33 And CSng(BasicWindSpeedCombo.Text) <= 55) Then
                MsgBox("Input Values between 33 and 55 m/s")
                BasicWindSpeedCombo.Text = 33
            End If
        End If
    End Sub

    Private Sub WindLoad_Activated(sender As Object, e As EventArgs) Handles Me.Activated
        ' Generate runs before Evaluate each time the form gains focus, so the grid and the
        ' coefficients are refreshed from the current inputs.
        GenerateButton.PerformClick()
        EvaluateButton.PerformClick()
    End Sub

    ''' <summary>
    ''' Runs Generate and Evaluate on the current inputs, then sends the roof angle, the governing
    ''' roof coefficient and the design pressure at the building height back to the design.
    ''' </summary>
    Private Sub WindLoad_Closing(sender As Object, e As CancelEventArgs) Handles Me.Closing
        GenerateButton.PerformClick()
        EvaluateButton.PerformClick()
        ' CpeRoof and Cpi here are the values just set by the Evaluate click above, so what is
        ' passed matches the roof type currently chosen.
        Import_Wind(RoofAngleTextBox.Text, MaxCoeff(CpeRoof, Cpi), Pressure(BuildingHeight.Text))
        WindImported = True
    End Sub
End Class
