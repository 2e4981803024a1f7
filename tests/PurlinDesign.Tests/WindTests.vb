Public Class WindTests
    <Fact>
    Sub GenerateGivesTheDesignPressureAtEachHeight()
        Dim form = Wind()
        form.BasicWindSpeedCombo.Text = "45"
        form.RiskCoeffCombo.SelectedIndex = 1
        form.TerrainCategoryCombo.SelectedIndex = 2
        form.kaCombo.SelectedIndex = 2
        form.kcCombo.SelectedIndex = 1
        form.GenerateButton.PerformClick()

        ' k1 = 0.7233 between 0.73 at 44 and 0.71 at 47; k2 = 0.91 at 10 m and 1.01 at 20 m in
        ' category 3; kd ka kc = 0.9 x 0.8 x 0.9 = 0.648 is raised to 0.7.
        Dim table As DataTable = form.DataGridView1.DataSource
        Assert.Equal(14, table.Rows.Count)
        Assert.Equal(10, table.Rows(0)(0))
        Assert.Equal(368.497, CDbl(table.Rows(0)(1)), 2)
        Assert.Equal(20, table.Rows(2)(0))
        Assert.Equal(453.935, CDbl(table.Rows(2)(1)), 2)
    End Sub

    <Fact>
    Sub EvaluateGivesWallAndPitchedRoofCoefficientsWithCpi()
        Dim form = Wind()
        form.RoofAngleTextBox.Text = "15"
        form.EvaluateButton.PerformClick()

        ' L 15, B 10, height 20: h/w 2 and l/w 1.5; Cpi 0.2 added and taken away.
        Assert.Equal("0.2", form.CpiTextBox.Text)
        Assert.Equal("A 1 , 0.6", form.CpeWallA.Text)
        Assert.Equal("B -0.05 , -0.45", form.CpeWallB.Text)
        Assert.Equal("C -0.6 , -1", form.CpeWallC.Text)
        Assert.Equal("D -0.6 , -1", form.CpeWallD.Text)
        ' Roof 15 lies halfway between the 10 and 20 rows.
        Assert.Equal("E -0.55 , -0.95", form.CpeRoofE.Text)
        Assert.Equal("F -0.55 , -0.95", form.CpeRoofF.Text)
        Assert.Equal("G -0.4 , -0.8", form.CpeRoofG.Text)
        Assert.Equal("H -0.4 , -0.8", form.CpeRoofH.Text)
    End Sub

    <Fact>
    Sub EvaluateGivesMonoslopeCoefficientsForAWideLowBuilding()
        Dim form = Wind()
        form.SlopedRoofComboBox.SelectedIndex = 1
        form.BuildingSizeL.Text = "30"
        form.BuildingSizeB.Text = "20"
        form.BuildingHeight.Text = "8"
        form.RoofAngleTextBox.Text = "10"
        form.EvaluateButton.PerformClick()

        Assert.True(form.Panel3.Visible)
        Assert.Equal("H -0.8 , -1.2", form.CpeMonoH.Text)
        Assert.Equal("L -0.3 , -0.7", form.CpeMonoL.Text)

        form.InvertWind.Checked = True
        form.EvaluateButton.PerformClick()
        Assert.Equal("H -0.2 , -0.6", form.CpeMonoL.Text)
        Assert.Equal("L -0.8 , -1.2", form.CpeMonoH.Text)
    End Sub

    <Fact>
    Sub OneSideOpeningTakesCpiFromItsTable()
        Dim form = Wind()
        form.ComboBox1.SelectedIndex = 1
        form.ComboBox3.SelectedIndex = 1
        form.ComboBox4.SelectedIndex = 1
        form.EvaluateButton.PerformClick()
        Assert.Equal("-0.3", form.CpiTextBox.Text)
        Assert.Equal("A 0.5 , 1.1", form.CpeWallA.Text)

        ' A square plan always reads the square-plan row.
        form.BuildingSizeL.Text = "10"
        form.EvaluateButton.PerformClick()
        Assert.Equal("-0.35", form.CpiTextBox.Text)
    End Sub

    <Fact>
    Sub ClosingTheWindowTransfersRoofAngleCoefficientAndPressure()
        Dim design = Windows.Design()
        Dim form = Wind()
        form.BuildingHeight.Text = "10"
        form.RoofAngleTextBox.Text = "20"
        form.Close()

        ' Height 10 on width 10, roof 20: E -0.7 with Cpi 0.2 gives 0.9. Speed 33, k2 1.05 and
        ' kd 0.9 give 0.6 x 34.65^2 x 0.9 at the first table height.
        Assert.Equal("20", design.RoofSlope.Text)
        Assert.Equal(0.9, CDbl(design.TextBox1.Text), 4)
        Assert.Equal(648.336, CDbl(design.TextBox2.Text), 2)
        Assert.True(WindImported)
    End Sub

    <Fact>
    Sub PressureIsFlatUpToTheFirstHeightAndInterpolatedAbove()
        WindCalculations.InitialiseTables()
        WindCalculations.GeneratePressureTable(33, 0, "TerrainCategory1", 1, 1, 0.9, 1, 1)
        Assert.Equal(648.336, WindCalculations.Pressure(8), 2)
        Assert.Equal(648.336, WindCalculations.Pressure(10), 2)
        ' 12 m lies 40% of the way from the 10 m row to the 15 m row.
        Assert.Equal(648.336 + 0.4 * (698.674 - 648.336), WindCalculations.Pressure(12), 2)
    End Sub

    <Fact>
    Sub RiskCoefficientIsZeroOutsideTheListedSpeeds()
        WindCalculations.InitialiseTables()
        Assert.Equal(1.08, WindCalculations.RiskCoefficient(55, 3), 6)
        Assert.Equal(0, WindCalculations.RiskCoefficient(56, 3))
        Assert.Equal(0, WindCalculations.RiskCoefficient(32, 3))
    End Sub

    <Fact>
    Sub WallTablesFollowHeightAndPlanRatios()
        ' h/w 0.4 with l/w 3; h/w 6 reads only exact plan ratios.
        Assert.Equal({0.7, -0.25, -0.6, -0.6}, WindCalculations.CpeWallRectangularClad(30, 10, 4, 0).Values)
        Assert.Equal({-0.7, -0.7, 0.95, -1.25}, WindCalculations.CpeWallRectangularClad(10, 10, 60, 90).Values)
        ' Wind at 45 lies halfway between the 0 and 90 rows.
        Dim cpe = WindCalculations.CpeWallRectangularClad(15, 10, 20, 45)
        Assert.Equal(0, cpe("A"), 6)
        Assert.Equal(-0.525, cpe("B"), 6)
    End Sub

    <Fact>
    Sub PitchedRoofInterpolatesRoofAndWindAngles()
        ' h/w 0.4, roof 15: halfway between the 10 and 20 rows.
        Dim cpe = WindCalculations.CpePitchedRoof(10, 4, 15, 0)
        Assert.Equal(-0.8, cpe("E"), 6)
        Assert.Equal(-0.4, cpe("G"), 6)
        cpe = WindCalculations.CpePitchedRoof(10, 4, 15, 90)
        Assert.Equal(-0.75, cpe("E"), 6)
        Assert.Equal(-0.6, cpe("F"), 6)
        ' h/w 2 has rows at 30 and 40.
        Assert.Equal(-0.6, WindCalculations.CpePitchedRoof(10, 20, 35, 0)("E"), 6)
    End Sub

    <Fact>
    Sub MonoslopeRoofBlendsTowardsTheNinetyDegreeColumn()
        ' Roof 10, wind 67.5: halfway between the 45 columns and the shared 90 column.
        Dim cpe = WindCalculations.CpeMonoRoof(8, 21, 10, 67.5, 0)
        Assert.Equal(-1, cpe("H"), 6)
        Assert.Equal(-0.9, cpe("L"), 6)
        ' Inverted, roof 12.5 lies halfway between the 10 and 15 rows.
        cpe = WindCalculations.CpeMonoRoof(8, 21, 12.5, 67.5, 1)
        Assert.Equal(-0.85, cpe("H"), 6)
        Assert.Equal(-1, cpe("L"), 6)
    End Sub

    <Fact>
    Sub MaxCoefficientTakesTheLargestNetMagnitude()
        Dim cpe As New Dictionary(Of String, Double) From {{"E", 0.7}, {"F", -0.5}}
        Assert.Equal(0.9, WindCalculations.MaxCoeff(cpe, 0.2), 5)
    End Sub
End Class
