Imports System.Xml.Linq

Public Class SectionTests
    <Fact>
    Sub EachTypeListsItsOwnSeriesInFileOrder()
        Dim form = Design()
        ' Indian.xml is read from the test run folder.
        Dim file = XDocument.Load("Indian.xml").Root
        ' Each entry holds the combo item, the XML element and the label prefix, separated by
        ' spaces.
        For Each type In {"ISMC STEEL_CHANNEL ISMC", "ISMB STEEL_I_SECTION ISMB", "ISA STEEL_ANGLE IS", "ISB STEEL_BOX IS", "PIPE STEEL_PIPE IS",
                          "TATA_SQUARE TATA_SQ TATA", "TATA_RECTANGLE TATA_RECT TATA", "TATA_SQ_RECT TATA_STRUCTURA TATA"}
            Dim part = type.Split(" "c)
            form.ComboBox1.SelectedItem = part(0)
            ' For example, ISA expects the STEEL_ANGLE labels that start with "IS", kept in file
            ' order.
            Dim expected = file.Elements(part(1)).Select(Function(row) row.Element("LABEL").Value).Where(Function(label) label.StartsWith(part(2))).ToList()
            Assert.Equal(expected, form.ListBox1.Items.Cast(Of String)())
        Next
        ' These elements also hold other series, so the prefix filter is what keeps ISLC and ISLB
        ' out of the ISMC and ISMB lists.
        Assert.Contains("ISLC100", file.Elements("STEEL_CHANNEL").Select(Function(row) row.Element("LABEL").Value))
        Assert.Contains("ISLB150", file.Elements("STEEL_I_SECTION").Select(Function(row) row.Element("LABEL").Value))
    End Sub

    <Fact>
    Sub LookupsStepThroughTheChosenFamily()
        ' Choosing the type also sets the family that the ImportXML lookups search.
        Design().ComboBox1.SelectedItem = "ISMC"
        ' The lookup ignores case.
        Assert.Equal("ISMC100", ImportXML.SectionFetch("ismc100")("LABEL"))
        Assert.Equal("ISMC125", ImportXML.NextSectionFetch("ISMC100")("LABEL"))
        Assert.Equal("ISMC100", ImportXML.PrevSectionFetch("ISMC125")("LABEL"))
        ' At either end of the family, stepping returns the same section.
        Assert.Equal("ISMC400", ImportXML.NextSectionFetch("ISMC400")("LABEL"))
        Assert.Equal("ISMC75", ImportXML.PrevSectionFetch("ISMC75")("LABEL"))
        ' For a label outside the family, Next gives the family's first section and Prev gives
        ' Nothing.
        Assert.Equal("ISMC75", ImportXML.NextSectionFetch("ISMB100")("LABEL"))
        Assert.Null(ImportXML.PrevSectionFetch("ISMB100"))

        ' Two families listed together: each label is found and stepped within its own family.
        ImportXML.Section_List("ISMC,ISMB")
        Assert.Equal("ISMC100", ImportXML.SectionFetch("ISMC100")("LABEL"))
        Assert.Equal("ISMC125", ImportXML.NextSectionFetch("ISMC100")("LABEL"))
        Assert.Equal("ISMB125", ImportXML.NextSectionFetch("ISMB100")("LABEL"))
        ' This puts the lookups back on the family the combo box chose.
        ImportXML.Section_List("ISMC")
    End Sub
End Class
