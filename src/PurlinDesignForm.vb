''' <summary>
''' Runs the purlin design screen. It reads the roof slope, live, sheet and wind loads, span,
''' spacing and deflection from the controls and passes them to a PurlinDesign routine chosen by the
''' section type in ComboBox1. Design starts each type from a fixed first section. NextSection
''' continues from the section after the last one reported safe, so it needs an earlier successful
''' Design. The result label is parsed back into DesignedSection, which links the two buttons, and
''' roof slope edits recompute the live load and are checked against the slope used for imported
''' wind data.
''' </summary>
Public Class PurlinDesignForm

    ''' <summary>
    ''' Stays False until Load finishes, so slope changes made while the controls are being set up
    ''' don't raise the wind mismatch prompt.
    ''' </summary>
    Dim FormLoaded As Boolean
    ''' <summary>
    ''' Name of the last section reported safe, or empty after a failed design; NextSection_Click
    ''' reads it to know where to continue.
    ''' </summary>
    Dim DesignedSection As String
    Private Sub Design_Click(sender As Object, e As EventArgs) Handles Design.Click

        Dim SectionStrings As DataRow = ImportXML.SectionFetch(ListBox1.SelectedItem())
        ' The output list and calculation text are cleared so a fresh Design starts from nothing;
        ' NextSection_Click skips this step.
        CheckedListBox1.Items.Clear()
        ClearCalc()

        Dim SheetLL As Single = SheetLoad.Text
        Dim LiveLL As Single
        ' With AutoLL checked, the live load is recomputed from the slope, so an old value left in
        ' LiveLoad is ignored.
        If AutoLL.Checked Then
            LiveLL = CalcRoofLL(RoofSlope.Text)
        Else
            LiveLL = LiveLoad.Text
        End If

        ' The wind load is the product of the two text boxes, e.g. 1.5 and 0.8 give 1.2; text that
        ' isn't numeric makes CSng throw.
        Dim WindLoad As Single = CSng(TextBox2.Text) * CSng(TextBox1.Text)
        ' Each type starts at a fixed first section name, and the routine's returned text goes
        ' straight into Label6.
        Select Case ComboBox1.SelectedItem
            Case "ISA"
                Label6.Text = PurlinDesign.Angle_Design(WindLoad, SheetLL, LiveLL, RoofSlope.Text, PurlinSpacing.Text, PurlinSpan.Text, 250, Deflection.Text, "ISA20x20x3", SlendernessCheckBox.Checked, CheckedListBox1)
            Case "ISMB"
                Label6.Text = PurlinDesign.C_I_Design(WindLoad, SheetLL, LiveLL, RoofSlope.Text, PurlinSpacing.Text, PurlinSpan.Text, 250, Deflection.Text, "ISMB100", SlendernessCheckBox.Checked, CheckedListBox1)
            Case "ISMC"
                Label6.Text = PurlinDesign.C_I_Design(WindLoad, SheetLL, LiveLL, RoofSlope.Text, PurlinSpacing.Text, PurlinSpan.Text, 250, Deflection.Text, "ISMC75", SlendernessCheckBox.Checked, CheckedListBox1)
            Case "ISB"
                Label6.Text = PurlinDesign.Box_Design(WindLoad, SheetLL, LiveLL, RoofSlope.Text, PurlinSpacing.Text, PurlinSpan.Text, 250, Deflection.Text, "ISB25X25X2.6", SlendernessCheckBox.Checked, CheckedListBox1)
            Case "PIPE"
                Label6.Text = PurlinDesign.Pipe_Design(WindLoad, SheetLL, LiveLL, RoofSlope.Text, PurlinSpacing.Text, PurlinSpan.Text, 250, Deflection.Text, "ISNB15L", SlendernessCheckBox.Checked, CheckedListBox1)
            Case "TATA_BOX"
                Label6.Text = PurlinDesign.Box_Design(WindLoad, SheetLL, LiveLL, RoofSlope.Text, PurlinSpacing.Text, PurlinSpan.Text, 250, Deflection.Text, "TATABOX_25X25X2", SlendernessCheckBox.Checked, CheckedListBox1)
            Case "TATA_SQUARE"
                Label6.Text = PurlinDesign.Box_Design(WindLoad, SheetLL, LiveLL, RoofSlope.Text, PurlinSpacing.Text, PurlinSpan.Text, 250, Deflection.Text, "TATABOX_25X25X2", SlendernessCheckBox.Checked, CheckedListBox1)
            Case "TATA_RECTANGLE"
                Label6.Text = PurlinDesign.Box_Design(WindLoad, SheetLL, LiveLL, RoofSlope.Text, PurlinSpacing.Text, PurlinSpan.Text, 250, Deflection.Text, "TATABOX_50X25X2", SlendernessCheckBox.Checked, CheckedListBox1)
            Case "TATA_SQ_RECT"
                Label6.Text = PurlinDesign.Box_Design(WindLoad, SheetLL, LiveLL, RoofSlope.Text, PurlinSpacing.Text, PurlinSpan.Text, 250, Deflection.Text, "TATABOX_25X25X2", SlendernessCheckBox.Checked, CheckedListBox1)
        End Select

        ' Moving the caret to the end and scrolling shows the newest calculation output.
        Calculations.SelectionStart = Calculations.TextLength
        Calculations.ScrollToCaret()

        If Label6.Text = "Unable to Design" Then
            DesignedSection = ""
        Else
            ' The prefix "Designed Safely  ", with two spaces, is 17 characters long, so "Designed
            ' Safely  ISMB150" gives Substring(17) = "ISMB150"; any other label format would cut
            ' the wrong text.
            Dim substr = "Designed Safely  ".Length
            DesignedSection = Label6.Text.Substring(substr)
            ' NextSection_Click later checks that this name is in the list, so the selected item
            ' must match the stored section exactly.
            ListBox1.SelectedItem = DesignedSection
        End If
        ' Moments are divided by a million and section moduli by a thousand for display, e.g.
        ' 12,500,000 shows as 12.5. They are read from PurlinDesign after the call, so they belong
        ' to the last section that routine evaluated.
        M33.Text = PurlinDesign.Moment33 / 1000 / 1000
        M22.Text = PurlinDesign.Moment22 / 1000 / 1000
        Z33.Text = PurlinDesign.SectionMod33 / 1000
        Z22.Text = PurlinDesign.SectionMod22 / 1000
        ' The button is enabled only here, because the Shown handler disables it and
        ' NextSection_Click relies on DesignedSection having been set.
        NextSection.Enabled = True
    End Sub

    Private Sub PurlinDesignForm_Load(sender As Object, e As EventArgs) Handles Me.Load
        ' The XML dataset must be filled before ComboBox1.SelectedIndex is set, because that fires
        ' SelectedIndexChanged, which lists sections from it.
        ImportXML.DatasetFill("Indian.xml")
        ' Setting this fires AutoLL_CheckedChanged, which locks LiveLoad and fills it from the
        ' slope.
        AutoLL.Checked = True
        fyCombo.SelectedIndex = 0
        ComboBox1.SelectedIndex = 0
        ToolTip1.SetToolTip(LiveLoad, "Load in kN/m2 over plan area")
        ToolTip1.SetToolTip(HintHelp3, "Calculate based on Roof Slope")
        ' Set last, so events raised by the lines above run while FormLoaded is still False.
        FormLoaded = True
        Start.Close()
        Cursor = System.Windows.Forms.Cursors.Default

    End Sub

    Private Sub AutoLL_CheckedChanged(sender As Object, e As EventArgs) Handles AutoLL.CheckedChanged
        If AutoLL.Checked Then
            LiveLoad.Enabled = False
        Else
            LiveLoad.Enabled = True
        End If
        ' The text is refreshed in both states, so switching to manual entry starts from the
        ' computed value.
        LiveLoad.Text = CalcRoofLL(RoofSlope.Text)
    End Sub

    Private Sub ComboBox1_SelectedIndexChanged(sender As Object, e As EventArgs) Handles ComboBox1.SelectedIndexChanged
        ListBox1.Items.Clear()
        Label10.Text = "List of Sections of type :" + ComboBox1.SelectedItem.ToString

        ' A type with no matching case leaves the list empty.
        Select Case ComboBox1.SelectedItem.ToString
            Case "ISMC"
                ListBox1.Items.AddRange(ImportXML.Section_List("ISMC").ToArray)
            Case "ISMB"
                ListBox1.Items.AddRange(ImportXML.Section_List("ISMB").ToArray)
            Case "ISA"
                ListBox1.Items.AddRange(ImportXML.Section_List("ISA").ToArray)
            Case "ISB"
                ListBox1.Items.AddRange(ImportXML.Section_List("ISB").ToArray)
            Case "PIPE"
                ListBox1.Items.AddRange(ImportXML.Section_List("PIPE").ToArray)
            Case "TATA_SQUARE"
                ListBox1.Items.AddRange(ImportXML.Section_List("TATA_SQUARE").ToArray)
            Case "TATA_RECTANGLE"
                ListBox1.Items.AddRange(ImportXML.Section_List("TATA_RECTANGLE").ToArray)
            Case "TATA_SQ_RECT"
                ListBox1.Items.AddRange(ImportXML.Section_List("TATA_SQ_RECT").ToArray)
        End Select
    End Sub

    Private Sub Button3_Click(sender As Object, e As EventArgs) Handles Button3.Click
        WindLoad.Show()
        WindLoad.TransferLabel.Visible = True
    End Sub

    Private Sub Button2_Click(sender As Object, e As EventArgs) Handles Button2.Click
        MsgBox("Contact us at 555-0100 or support@structsoft.example")
    End Sub

    Private Sub RoofSlope_TextChanged(sender As Object, e As EventArgs) Handles RoofSlope.TextChanged
        ' Text that isn't numeric, such as an empty box during typing, is ignored until it parses.
        If Not IsNumeric(RoofSlope.Text) Then
            Exit Sub
        End If

        If CSng(RoofSlope.Text) > 30 Then
            MsgBox("Input Roof Slope below 30°")
            ' Assigning 10 runs this handler again, which processes 10; the outer call then
            ' carries on with the new text.
            RoofSlope.Text = 10
        End If


        LiveLoad.Text = CalcRoofLL(RoofSlope.Text)
        PRoofAngle = RoofSlope.Text

        ' PRoofAngle, WRoofAngle and WindImported live outside this form; the prompt appears only
        ' after loading, when wind data was imported for a different slope.
        If (PRoofAngle <> WRoofAngle) And FormLoaded And WindImported Then

            Dim result As DialogResult = MessageBox.Show("Wind data generated is for Different Roof Slope,Do you Want to change it?", "Roof Slopes Mismatch", MessageBoxButtons.YesNo, MessageBoxIcon.Warning)
            If result = DialogResult.Yes Then
                WindImported = False
            Else
                ' Restoring the wind slope runs this handler again, where PRoofAngle now equals
                ' WRoofAngle, so the prompt doesn't repeat.
                RoofSlope.Text = WRoofAngle
            End If
        End If


    End Sub

    Private Sub Button4_Click(sender As Object, e As EventArgs) Handles Button4.Click
        Dim dialog = New SaveFileDialog With {
            .Filter = "txt Files (*.txt)|*.txt"
        }

        If dialog.ShowDialog = DialogResult.OK Then
            If dialog.FileName.Length = 0 Then
                dialog.FileName = "Purlin Design Calculations"
            End If
            ' False overwrites any existing file rather than appending to it.
            My.Computer.FileSystem.WriteAllText(dialog.FileName, Calculations.Text, False)
        End If
    End Sub

    Private Sub NextSection_Click(sender As Object, e As EventArgs) Handles NextSection.Click

        Dim SectionStrings As DataRow = ImportXML.SectionFetch(ListBox1.SelectedItem())

        ' DesignedSection is empty after a failed design. The Shown handler keeps this button
        ' disabled until Design runs, so the field is set before this read.
        If DesignedSection.Length = 0 Then
            MessageBox.Show("Design was not successful for the selection section type")
            Exit Sub
        End If
        ' The stored name must be in the list now shown, which holds only the selected type's
        ' sections. This stops stepping through one type's list with another type's design routine.
        If Not ListBox1.Items.Contains(DesignedSection) Then
            MessageBox.Show("Previous Design Sections Different than the currect Section type selected for next section design,Change it")
            ComboBox1.DroppedDown = True
            Exit Sub
        End If

        ' The section at index 0 of NextSectionFetch's result becomes the starting section for
        ' this run's design routine.
        DesignedSection = ImportXML.NextSectionFetch(DesignedSection)(0)

        Dim SheetLL As Single = SheetLoad.Text
        Dim LiveLL As Single
        If AutoLL.Checked Then
            LiveLL = CalcRoofLL(RoofSlope.Text)
        Else
            LiveLL = LiveLoad.Text
        End If

        Dim WindLoad As Single = CSng(TextBox2.Text) * CSng(TextBox1.Text)

        ' Unlike Design_Click, neither the output list nor the calculation text is cleared, so the
        ' new output follows the earlier run.
        Select Case ComboBox1.SelectedItem
            Case "ISA"
                Label6.Text = PurlinDesign.Angle_Design(WindLoad, SheetLL, LiveLL, RoofSlope.Text, PurlinSpacing.Text, PurlinSpan.Text, 250, Deflection.Text, DesignedSection, SlendernessCheckBox.Checked, CheckedListBox1)
            Case "ISMB"
                Label6.Text = PurlinDesign.C_I_Design(WindLoad, SheetLL, LiveLL, RoofSlope.Text, PurlinSpacing.Text, PurlinSpan.Text, 250, Deflection.Text, DesignedSection, SlendernessCheckBox.Checked, CheckedListBox1)
            Case "ISMC"
                Label6.Text = PurlinDesign.C_I_Design(WindLoad, SheetLL, LiveLL, RoofSlope.Text, PurlinSpacing.Text, PurlinSpan.Text, 250, Deflection.Text, DesignedSection, SlendernessCheckBox.Checked, CheckedListBox1)
            Case "ISB"
                Label6.Text = PurlinDesign.Box_Design(WindLoad, SheetLL, LiveLL, RoofSlope.Text, PurlinSpacing.Text, PurlinSpan.Text, 250, Deflection.Text, DesignedSection, SlendernessCheckBox.Checked, CheckedListBox1)
            Case "PIPE"
                Label6.Text = PurlinDesign.Pipe_Design(WindLoad, SheetLL, LiveLL, RoofSlope.Text, PurlinSpacing.Text, PurlinSpan.Text, 250, Deflection.Text, DesignedSection, SlendernessCheckBox.Checked, CheckedListBox1)
            Case "TATA_BOX"
                Label6.Text = PurlinDesign.Box_Design(WindLoad, SheetLL, LiveLL, RoofSlope.Text, PurlinSpacing.Text, PurlinSpan.Text, 250, Deflection.Text, DesignedSection, SlendernessCheckBox.Checked, CheckedListBox1)
            Case "TATA_SQUARE"
                Label6.Text = PurlinDesign.Box_Design(WindLoad, SheetLL, LiveLL, RoofSlope.Text, PurlinSpacing.Text, PurlinSpan.Text, 250, Deflection.Text, DesignedSection, SlendernessCheckBox.Checked, CheckedListBox1)
            Case "TATA_RECTANGLE"
                Label6.Text = PurlinDesign.Box_Design(WindLoad, SheetLL, LiveLL, RoofSlope.Text, PurlinSpacing.Text, PurlinSpan.Text, 250, Deflection.Text, DesignedSection, SlendernessCheckBox.Checked, CheckedListBox1)
            Case "TATA_SQ_RECT"
                Label6.Text = PurlinDesign.Box_Design(WindLoad, SheetLL, LiveLL, RoofSlope.Text, PurlinSpacing.Text, PurlinSpan.Text, 250, Deflection.Text, DesignedSection, SlendernessCheckBox.Checked, CheckedListBox1)
        End Select

        Calculations.SelectionStart = Calculations.TextLength
        Calculations.ScrollToCaret()

        ' A failure clears DesignedSection, so a further click on NextSection shows the failure
        ' message instead of continuing.
        If Label6.Text = "Unable to Design" Then
            DesignedSection = ""
        Else
            Dim substr = "Designed Safely  ".Length
            DesignedSection = Label6.Text.Substring(substr)
            ListBox1.SelectedItem = DesignedSection
        End If

        M33.Text = PurlinDesign.Moment33 / 1000 / 1000
        M22.Text = PurlinDesign.Moment22 / 1000 / 1000
        Z33.Text = PurlinDesign.SectionMod33 / 1000
        Z22.Text = PurlinDesign.SectionMod22 / 1000
    End Sub

    Private Sub PurlinDesignForm_Shown(sender As Object, e As EventArgs) Handles MyBase.Shown
        ' Disabled at first display, so stepping to the next section needs a completed Design
        ' first.
        NextSection.Enabled = False
    End Sub
End Class
