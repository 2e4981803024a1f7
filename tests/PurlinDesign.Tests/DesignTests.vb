''' <summary>
''' Drives the shared Purlin Design form through its buttons and checks the chosen section, the
''' shown results and the calculation log, then calls the design helpers directly. Each test starts
''' from Design(), which resets the one shared form to the same inputs (slope 10, span 4, spacing
''' 1.5, deflection limit 180, slenderness checked), so a test depends only on the values it changes
''' itself. The tests run one at a time because they all share that form instance.
''' </summary>
Public Class DesignTests
    <Theory>
    <InlineData("ISMC", "ISMC125", True)>
    <InlineData("ISA", "ISA90X90X10", False)>
    <InlineData("ISB", "ISB91.5X91.5X3.6", True)>
    <InlineData("PIPE", "ISNB90L", True)>
    Sub DesignFindsTheFirstSafeSection(type As String, label As String, logged As Boolean)
        Dim form = Design()
        form.ComboBox1.SelectedItem = type
        form.Design.PerformClick()

        ' The status label joins its text and the section label with two spaces.
        Assert.Equal("Designed Safely  " & label, form.Label6.Text)
        Assert.Equal(label, form.ListBox1.SelectedItem)
        Assert.Contains("- Trial Section: " & label & " -", form.CheckedListBox1.Items.Cast(Of String)())
        ' The shown results are the shared fields scaled down by a million and a thousand,
        ' compared to three decimals.
        Assert.Equal(PurlinDesign.Moment33 / 1000 / 1000, CDbl(form.M33.Text), 3)
        Assert.Equal(PurlinDesign.SectionMod22 / 1000, CDbl(form.Z22.Text), 3)
        ' Slope 10 degrees: the live load of 0.73 kN/m2 over 1.5 m is 1.095 kN/m, 1.078 across and 0.19 along the roof.
        If logged Then
            Assert.Contains("Trial Section:" & label, form.Calculations.Text)
            Assert.Contains("LiveLoad along 33 : 1.078 kN/m", form.Calculations.Text)
            Assert.Contains("LiveLoad along 22 : 0.19 kN/m", form.Calculations.Text)
        End If
    End Sub

    <Fact>
    Sub ACheckThatDoesNotMoveOnLeavesItUnableToDesign()
        Dim form = Design()
        form.ComboBox1.SelectedItem = "ISA"
        form.PurlinSpan.Text = "2.2"
        form.Design.PerformClick()

        ' ISA60X60X6 passes every check that moves on, so the search stops there, but its 60/6
        ' legs exceed the 9.4 limit of the plastic checks, which are only recorded.
        Assert.Equal("Unable to Design", form.Label6.Text)
        ' The last "- Trial" entry is the final section tried, so the search stopped at ISA60X60X6
        ' instead of moving on.
        Assert.Equal("- Trial Section: ISA60X60X6 -", form.CheckedListBox1.Items.Cast(Of String)().Last(Function(item) item.StartsWith("- Trial")))
    End Sub

    <Fact>
    Sub SlendernessLeftUncheckedDoesNotStopABoxDesign()
        Dim form = Design()
        form.ComboBox1.SelectedItem = "ISB"
        form.PurlinSpacing.Text = "0.2"
        ' TextBox2 is where the wind window puts its design pressure, so zero here leaves no wind
        ' load.
        form.TextBox2.Text = "0"
        form.Deflection.Text = "120"
        form.SlendernessCheckBox.Checked = False
        form.Design.PerformClick()

        ' Over 4 m, ISB40X40X3.2 passes every other check, but 4000 / 15.08 > 250 about both axes.
        Assert.Equal("Designed Safely  ISB40X40X3.2", form.Label6.Text)
        ' A failing slenderness check is still written to the log when the box is unchecked.
        Assert.Contains("Table 3 Slenderness Check 33 Direction- 4000 / 15.08 = 265.252 >  250 - Not Satisfied", form.Calculations.Text)
    End Sub

    <Fact>
    Sub CheckNextSectionDesignsFromTheFollowingSection()
        Dim form = Design()
        form.ComboBox1.SelectedItem = "TATA_RECTANGLE"
        form.Design.PerformClick()
        Assert.Equal("Designed Safely  TATABOX_100X50X4", form.Label6.Text)

        ' The search starts again after TATABOX_100X50X4 and the list selection follows the new
        ' result.
        form.NextSection.PerformClick()
        Assert.Equal("Designed Safely  TATABOX_122X61X3.6", form.Label6.Text)
        Assert.Equal("TATABOX_122X61X3.6", form.ListBox1.SelectedItem)
    End Sub

    <Fact>
    Sub AutoLiveLoadFollowsTheRoofSlope()
        Dim form = Design()
        ' With AutoLL checked the live load is computed from the slope and can't be edited; slope
        ' 10 gives 0.73.
        Assert.False(form.LiveLoad.Enabled)
        Assert.Equal("0.73", form.LiveLoad.Text)

        ' 25 / 10 rounds half to even, to 2 steps of 0.02.
        form.RoofSlope.Text = "25"
        Assert.Equal("0.71", form.LiveLoad.Text)

        ' Unchecking keeps the last computed value and only makes the box editable.
        form.AutoLL.Checked = False
        Assert.True(form.LiveLoad.Enabled)
        Assert.Equal("0.71", form.LiveLoad.Text)
    End Sub

    <Fact>
    Sub RoofLiveLoadNeverFallsBelowPointFour()
        ' The load starts at 0.75 and drops 0.02 for each 10 degrees: 170 gives 0.41, and 180
        ' would give 0.39, so it is held at 0.4.
        Assert.Equal(0.75, CDbl(PurlinDesign.CalcRoofLL(0)), 6)
        Assert.Equal(0.41, CDbl(PurlinDesign.CalcRoofLL(170)), 6)
        Assert.Equal(0.4, CDbl(PurlinDesign.CalcRoofLL(180)), 6)
    End Sub

    <Fact>
    Sub LoadCombinationsKeepTheGoverningCase()
        Dim loads = PurlinDesign.LoadCombinations(100, 150, 750, 600)
        Assert.Equal(1560, loads("Strength"), 2)
        Assert.Equal(1330, loads("Service"), 2)

        ' Wind suction lowers the wind cases, so gravity alone governs.
        loads = PurlinDesign.LoadCombinations(100, 150, 750, -600)
        ' These match 1.5 × (100 + 150 + 750) and the unfactored sum 1000.
        Assert.Equal(1500, loads("Strength"), 2)
        Assert.Equal(1000, loads("Service"), 2)
    End Sub
End Class
