<Assembly: CollectionBehavior(DisableTestParallelization:=True)>

''' <summary>
''' The program's own default form instances, opened as the program opens them.
''' </summary>
Module Windows
    ''' <summary>The Purlin Design window with the designer's inputs and no wind import.</summary>
    Function Design() As PurlinDesignForm
        WindImported = False
        Dim form = Purlin_Design.My.MyProject.Forms.PurlinDesignForm
        If Not form.Visible Then form.Show()
        form.AutoLL.Checked = True
        form.RoofSlope.Text = "10"
        form.PurlinSpan.Text = "4"
        form.PurlinSpacing.Text = "1.5"
        form.SheetLoad.Text = "0.08"
        form.TextBox1.Text = "0.5"
        form.TextBox2.Text = "700"
        form.Deflection.Text = "180"
        form.SlendernessCheckBox.Checked = True
        Return form
    End Function

    ''' <summary>A new Wind Load window, opened by the Import button.</summary>
    Function Wind() As WindLoad
        Dim form = Design()
        Purlin_Design.My.MyProject.Forms.WindLoad = Nothing
        form.Button3.PerformClick()
        Return Purlin_Design.My.MyProject.Forms.WindLoad
    End Function
End Module
