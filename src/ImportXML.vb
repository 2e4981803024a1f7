''' <summary>
''' Loads steel section tables from an XML file, keeps only ISMC-labelled channel rows and
''' ISMB-labelled I-section rows, and exposes label lists and label-based row lookups. DatasetFill
''' must run first. Section_List must then run before any fetch, because it sets the LABEL primary
''' key that Rows.Find relies on and fills SectionTypeDTs and SectionTypeDT, which FamilyOf
''' searches. All methods share the module-level tables.
''' </summary>
Module ImportXML
    ''' <summary>
    ''' The family fields refer to this dataset's own tables, so removing rows here changes the
    ''' dataset's data.
    ''' </summary>
    Private ReadOnly Dataset1 As New DataSet
    Dim SectionTypeDT As New DataTable
    Dim SectionTypeDTs As New List(Of DataTable)
    Dim ISMC As New DataTable
    Dim ISMB As New DataTable
    Dim ISA As New DataTable
    Dim ISB As New DataTable
    Dim PIPE As New DataTable
    Dim TATA_SQUARE As New DataTable
    Dim TATA_RECTANGLE As New DataTable
    Dim TATA_SQ_RECT As New DataTable
    Public Sub DatasetFill(filename As String)
        Dataset1.ReadXml(filename)

        ISMC = Dataset1.Tables("STEEL_CHANNEL")
        ' Matching rows are gathered first and removed after the loop, because changing Rows while
        ' enumerating it throws.
        Dim rowstodelete As New List(Of DataRow)
        For Each row As DataRow In ISMC.Rows
            ' Left returns the whole label when it is shorter than four characters, so such labels
            ' are also dropped.
            If Left(row("LABEL"), 4) <> "ISMC" Then
                rowstodelete.Add(row)
            End If
        Next

        For Each row As DataRow In rowstodelete
            ISMC.Rows.Remove(row)
        Next

        ISMB = Dataset1.Tables("STEEL_I_SECTION")
        rowstodelete = New List(Of DataRow)
        For Each row As DataRow In ISMB.Rows
            If Left(row("LABEL"), 4) <> "ISMB" Then
                rowstodelete.Add(row)
            End If
        Next

        For Each row As DataRow In rowstodelete
            ISMB.Rows.Remove(row)
        Next

        ISA = Dataset1.Tables("STEEL_ANGLE")
        ISB = Dataset1.Tables("STEEL_BOX")
        PIPE = Dataset1.Tables("STEEL_PIPE")
        TATA_SQUARE = Dataset1.Tables("TATA_SQ")
        TATA_RECTANGLE = Dataset1.Tables("TATA_RECT")
        TATA_SQ_RECT = Dataset1.Tables("TATA_STRUCTURA")
    End Sub
    Public Function Section_List(section_type As String) As List(Of String)
        Dim resList As New List(Of String)
        ' For "ISMB,ISA", ISMB labels come first, then ISA labels. SectionTypeDTs ends as [ISMB,
        ' ISA] and SectionTypeDT as ISA.
        Dim sectionarr = Split(section_type, ",")
        ' SectionTypeDT is not reset, so an unrecognised name adds no labels but re-adds the
        ' family kept from earlier.
        SectionTypeDTs.Clear()
        For Each sectionstring In sectionarr
            Select Case sectionstring
                Case "ISMC"
                    resList.AddRange(DataTableToSectionList(ISMC))
                    ' The fetch functions search the listed family that holds the label, and the
                    ' last recognised family for any other label.
                    SectionTypeDT = ISMC
                Case "ISMB"
                    resList.AddRange(DataTableToSectionList(ISMB))
                    SectionTypeDT = ISMB
                Case "ISA"
                    resList.AddRange(DataTableToSectionList(ISA))
                    SectionTypeDT = ISA
                Case "ISB"
                    resList.AddRange(DataTableToSectionList(ISB))
                    SectionTypeDT = ISB
                Case "PIPE"
                    resList.AddRange(DataTableToSectionList(PIPE))
                    SectionTypeDT = PIPE
                Case "TATA_SQUARE"
                    resList.AddRange(DataTableToSectionList(TATA_SQUARE))
                    SectionTypeDT = TATA_SQUARE
                Case "TATA_RECTANGLE"
                    resList.AddRange(DataTableToSectionList(TATA_RECTANGLE))
                    SectionTypeDT = TATA_RECTANGLE
                Case "TATA_SQ_RECT"
                    resList.AddRange(DataTableToSectionList(TATA_SQ_RECT))
                    SectionTypeDT = TATA_SQ_RECT
            End Select
            ' Contains stops a repeated name such as "ISA,ISA" from listing a family twice.
            If Not SectionTypeDTs.Contains(SectionTypeDT) Then SectionTypeDTs.Add(SectionTypeDT)
        Next

        Return resList
    End Function

    Public Function DataTableToSectionList(DT As DataTable) As List(Of String)
        Dim resList As New List(Of String)

        ' Lets Rows.Find look up rows by label. Setting it throws if labels are duplicated or
        ' null.
        DT.PrimaryKey = {DT.Columns("LABEL")}

        For Each row As DataRow In DT.Rows
            ' Labels follow table row order, which is the order the next and previous fetches step
            ' through.
            resList.Add(row("Label"))
        Next

        Return resList
    End Function
    Private Function FamilyOf(section As String) As DataTable
        For Each DT In SectionTypeDTs
            If DT.Rows.Find(section) IsNot Nothing Then Return DT
        Next
        Return SectionTypeDT
    End Function
    Public Function SectionFetch(section As String) As DataRow
        ' Returns Nothing when the label is not in the chosen family.
        Return FamilyOf(section).Rows.Find(section)
    End Function
    Public Function NextSectionFetch(section As String) As DataRow
        Dim DT As DataTable = FamilyOf(section)
        Dim resRow As DataRow = DT.Rows.Find(section)

        ' In a three-row family, index 2 is not below 2, so the last row returns itself. An
        ' unfound label gives index -1, which returns the first row.
        If DT.Rows.IndexOf(resRow) < DT.Rows.Count - 1 Then
            Return DT.Rows.Item(DT.Rows.IndexOf(resRow) + 1)
        Else
            Return resRow
        End If
    End Function
    Public Function PrevSectionFetch(section As String) As DataRow
        Dim DT As DataTable = FamilyOf(section)
        Dim resRow As DataRow = DT.Rows.Find(section)

        ' The first row returns itself. An unfound label gives -1 and returns Nothing.
        If DT.Rows.IndexOf(resRow) > 0 Then
            Return DT.Rows.Item(DT.Rows.IndexOf(resRow) - 1)
        Else
            Return resRow
        End If
    End Function
End Module
