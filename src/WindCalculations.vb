''' <summary>
''' Computes wind design speeds, design pressures and surface pressure coefficients from built-in
''' coefficient tables held in module-level state. InitialiseTables must run first. It fills the
''' speed and height tables and binds the option dictionaries to the WindLoad form's combo boxes,
''' whose keys are the strings the calculations expect. Design speed is the basic speed times an
''' interpolated risk coefficient and a tabulated height factor, and GeneratePressureTable turns it
''' into a pressure for every tabulated height, which Pressure then interpolates by height. Each
''' coefficient function clears and refills a shared table keyed by angle, interpolates across roof
''' or wind angle through Interpolate, and returns named coefficients that MaxCoeff combines with an
''' internal coefficient.
''' </summary>
Module WindCalculations
    Public DateK As Integer
    ''' <summary>
    ''' Risk-coefficient grid with one row per structure class 0 to 3 and one column per tabulated
    ''' basic speed in m/s; InitialiseTables fills it and RiskCoefficient reads it.
    ''' </summary>
    Public Table1 As New DataTable
    ''' <summary>
    ''' Height-factor grid with a Height column and one column per terrain category; the column
    ''' names are also the keys of ComboTableTerrain, so a selected combo value can be passed
    ''' straight to TerrainHeightFactor.
    ''' </summary>
    Public Table2 As New DataTable
    ''' <summary>
    ''' GeneratePressureTable replaces this with a new DataTable on each call, so code still holding
    ''' an earlier instance keeps the old rows; Pressure reads whatever this field holds when it is
    ''' called.
    ''' </summary>
    Public PressureHeightTable As New DataTable
    ''' <summary>
    ''' Option lists shown in the WindLoad combo boxes: each key is the value the calculations take,
    ''' and each value is the caption the user sees.
    ''' </summary>
    Public ComboTableTerrain As New Dictionary(Of String, String)
    Public ImportanceFactor As New Dictionary(Of String, String)
    Public DirectionalityFactor As New Dictionary(Of String, String)
    Public AreaAveragingFactor As New Dictionary(Of String, String)
    Public CpiCombo As New Dictionary(Of String, String)
    Public CpiOpeningCombo As New Dictionary(Of String, String)
    Public CpiWindOpeningCombo As New Dictionary(Of String, String)
    ''' <summary>
    ''' Scratch coefficient tables that the matching Cpe function clears and refills on every call,
    ''' keyed by an angle in degrees. The arrays hold four values for walls and pitched roofs and
    ''' ten for mono roofs, and each call overwrites what the previous one left.
    ''' </summary>
    Public CpeWallSurface As New Dictionary(Of Double, Array)
    Public CpePitched As New Dictionary(Of Double, Array)
    Public CpeMono As New Dictionary(Of Double, Array)
    '******************************************************************************************************************************************* WIND CALCS


    Public Sub InitialiseTables()

        ' Reset drops both columns and rows, so calling InitialiseTables again rebuilds the grid
        ' instead of appending duplicates. Row order matters: RiskCoefficient picks rows by
        ' position as structure classes 0 to 3, and row 0 is all 1.0.
        Table1.Reset()
        Table1.Columns.Add("33", GetType(Double))
        Table1.Columns.Add("39", GetType(Double))
        Table1.Columns.Add("44", GetType(Double))
        Table1.Columns.Add("47", GetType(Double))
        Table1.Columns.Add("50", GetType(Double))
        Table1.Columns.Add("55", GetType(Double))
        Table1.Rows.Add(1.0, 1.0, 1.0, 1.0, 1.0, 1.0)
        Table1.Rows.Add(0.82, 0.76, 0.73, 0.71, 0.7, 0.67)
        Table1.Rows.Add(0.94, 0.92, 0.91, 0.9, 0.9, 0.89)
        Table1.Rows.Add(1.05, 1.06, 1.07, 1.07, 1.08, 1.08)

        ' Heights must stay ascending and unique. TerrainHeightFactor finds a row by exact Height,
        ' GeneratePressureTable walks the rows in this order, and Pressure assumes that order when
        ' bracketing a height.
        Table2.Reset()
        Table2.Columns.Add("Height", GetType(Double))
        Table2.Columns.Add("TerrainCategory1", GetType(Double))
        Table2.Columns.Add("TerrainCategory2", GetType(Double))
        Table2.Columns.Add("TerrainCategory3", GetType(Double))
        Table2.Columns.Add("TerrainCategory4", GetType(Double))
        Table2.Rows.Add(10, 1.05, 1, 0.91, 0.8)
        Table2.Rows.Add(15, 1.09, 1.05, 0.97, 0.8)
        Table2.Rows.Add(20, 1.12, 1.07, 1.01, 0.8)
        Table2.Rows.Add(30, 1.15, 1.12, 1.06, 0.97)
        Table2.Rows.Add(50, 1.2, 1.17, 1.12, 1.1)
        Table2.Rows.Add(100, 1.26, 1.24, 1.2, 1.2)
        Table2.Rows.Add(150, 1.3, 1.28, 1.24, 1.24)
        Table2.Rows.Add(200, 1.32, 1.3, 1.27, 1.27)
        Table2.Rows.Add(250, 1.34, 1.32, 1.29, 1.28)
        Table2.Rows.Add(300, 1.35, 1.34, 1.31, 1.3)
        Table2.Rows.Add(350, 1.35, 1.35, 1.32, 1.31)
        Table2.Rows.Add(400, 1.35, 1.35, 1.34, 1.32)
        Table2.Rows.Add(450, 1.35, 1.35, 1.35, 1.33)
        Table2.Rows.Add(500, 1.35, 1.35, 1.35, 1.34)

        ' Unbinding clears a combo box's items; Items.Clear throws once DataSource is set.
        WindLoad.TerrainCategoryCombo.DataSource = Nothing
        ' Clearing first keeps a repeated call from throwing on duplicate keys. DisplayMember and
        ' ValueMember name the Value and Key properties of each KeyValuePair that the
        ' BindingSource exposes.
        ComboTableTerrain.Clear()
        ComboTableTerrain.Add("TerrainCategory1", "No Obstructions")
        ComboTableTerrain.Add("TerrainCategory2", "Open Terrain well Scattered Obstructions")
        ComboTableTerrain.Add("TerrainCategory3", "Closely spaced obstructions of 10m")
        ComboTableTerrain.Add("TerrainCategory4", "Large obstructions of closely spaced")
        WindLoad.TerrainCategoryCombo.DataSource = New BindingSource(ComboTableTerrain, Nothing)
        WindLoad.TerrainCategoryCombo.DisplayMember = "Value"
        WindLoad.TerrainCategoryCombo.ValueMember = "Key"

        WindLoad.k4Combo.DataSource = Nothing
        ImportanceFactor.Clear()
        ImportanceFactor.Add("1.0", "All other structures")
        ImportanceFactor.Add("1.15", "Industrial structures")
        ImportanceFactor.Add("1.3", "Post-cyclone important structures")
        WindLoad.k4Combo.DataSource = New BindingSource(ImportanceFactor, Nothing)
        WindLoad.k4Combo.DisplayMember = "Value"
        WindLoad.k4Combo.ValueMember = "Key"

        WindLoad.kdCombo.DataSource = Nothing
        DirectionalityFactor.Clear()
        DirectionalityFactor.Add("0.9", "Triangular, Rectangular")
        DirectionalityFactor.Add("1.0", "Circular Or near-circular")
        WindLoad.kdCombo.DataSource = New BindingSource(DirectionalityFactor, Nothing)
        WindLoad.kdCombo.DisplayMember = "Value"
        WindLoad.kdCombo.ValueMember = "Key"

        WindLoad.kaCombo.DataSource = Nothing
        AreaAveragingFactor.Clear()
        AreaAveragingFactor.Add("1", "Tributary Area <10 m2")
        AreaAveragingFactor.Add("0.9", "Tributary Area 25 m2")
        AreaAveragingFactor.Add("0.8", "Tributary Area >100 m2")
        WindLoad.kaCombo.DataSource = New BindingSource(AreaAveragingFactor, Nothing)
        WindLoad.kaCombo.DisplayMember = "Value"
        WindLoad.kaCombo.ValueMember = "Key"

        WindLoad.ComboBox2.DataSource = Nothing
        CpiCombo.Clear()
        CpiCombo.Add("0.2", "<5%")
        CpiCombo.Add("0.5", "5% - 20%")
        CpiCombo.Add("0.7", ">20%")
        WindLoad.ComboBox2.DataSource = New BindingSource(CpiCombo, Nothing)
        WindLoad.ComboBox2.DisplayMember = "Value"
        WindLoad.ComboBox2.ValueMember = "Key"

        WindLoad.ComboBox3.DataSource = Nothing
        CpiOpeningCombo.Clear()
        ' The keys OB, OL and OS here, and W, WO and S below, are exactly the strings
        ' CpiWallOpening matches, so the selected values of ComboBox3 and ComboBox4 can be passed
        ' to it directly.
        CpiOpeningCombo.Add("OB", "Opening in B")
        CpiOpeningCombo.Add("OL", "Opening in L")
        CpiOpeningCombo.Add("OS", "Opening in Square Plan")
        WindLoad.ComboBox3.DataSource = New BindingSource(CpiOpeningCombo, Nothing)
        WindLoad.ComboBox3.DisplayMember = "Value"
        WindLoad.ComboBox3.ValueMember = "Key"

        WindLoad.ComboBox4.DataSource = Nothing
        CpiWindOpeningCombo.Clear()
        CpiWindOpeningCombo.Add("W", "Wind towards Opening")
        CpiWindOpeningCombo.Add("WO", "Wind opposite to Opening")
        CpiWindOpeningCombo.Add("S", "Wind on Other Side Face")
        WindLoad.ComboBox4.DataSource = New BindingSource(CpiWindOpeningCombo, Nothing)
        WindLoad.ComboBox4.DisplayMember = "Value"
        WindLoad.ComboBox4.ValueMember = "Key"

    End Sub
    ''' <summary>
    ''' Finds k1 by picking the structure-class row, then interpolating linearly between the two
    ''' tabulated speeds that bracket BasicSpeed. Any StructureClass other than 1 to 3 keeps row 0,
    ''' which gives 1.0. Speeds above 55 or below 33 return 0, which makes the design speed 0.
    ''' Example: speed 52 in class 1 lies between 50 (0.7) and 55 (0.67), so k1 = 0.7 - 0.4 × 0.03 =
    ''' 0.688.
    ''' </summary>
    Public Function RiskCoefficient(ByVal BasicSpeed As Integer, ByVal StructureClass As Integer) As Double
        'Basic Speed in m/s
        Dim vb As DataRow = Table1.Rows(0)
        Select Case StructureClass
            Case 0
                vb = Table1.Rows(0)
            Case 1
                vb = Table1.Rows(1)
            Case 2
                vb = Table1.Rows(2)
            Case 3
                vb = Table1.Rows(3)
        End Select
        ' Cases are tested from the top down, so each band starts at its lower tabulated speed.
        ' Exactly 55 falls in the first band, where Interpolate returns the 55 column's value
        ' unchanged.
        Select Case BasicSpeed
            Case Is > 55
                Return 0
            Case Is >= 50
                Return Interpolate(55, 50, CDbl(vb.Item("55")), CDbl(vb.Item("50")), BasicSpeed)
            Case Is >= 47
                Return Interpolate(50, 47, CDbl(vb.Item("50")), CDbl(vb.Item("47")), BasicSpeed)
            Case Is >= 44
                Return Interpolate(47, 44, CDbl(vb.Item("47")), CDbl(vb.Item("44")), BasicSpeed)
            Case Is >= 39
                Return Interpolate(44, 39, CDbl(vb.Item("44")), CDbl(vb.Item("39")), BasicSpeed)
            Case Is >= 33
                Return Interpolate(39, 33, CDbl(vb.Item("39")), CDbl(vb.Item("33")), BasicSpeed)
            Case Else
                Return 0
        End Select
    End Function
    ''' <summary>
    ''' Returns k2 from the row whose Height equals Height exactly, in the column named by
    ''' TerrainCategory. No interpolation is done here, so Height must be a tabulated value and
    ''' TerrainCategory a column name. Otherwise Select yields no row to index, or Field finds no
    ''' column, and an exception is raised.
    ''' </summary>
    Public Function TerrainHeightFactor(ByVal Height As Integer, ByVal TerrainCategory As String) As Double        'TerrainCategory1, TerrainCategory2, TerrainCategory3, TerrainCategory4
        Dim row As DataRow = Table2.Select($"Height ={Height.ToString}")(0)
        Return row.Field(Of Double)(TerrainCategory)
    End Function

    ''' <summary>
    ''' Multiplies BasicSpeed by k1, k2, k3 and k4. Height is rounded with CInt, so it must round to
    ''' a tabulated Height. Example: speed 44, class 0, TerrainCategory2, 10 m and k3 = k4 = 1 give
    ''' 44 × 1.0 × 1.0 = 44.
    ''' </summary>
    Public Function CalculateDesignSpeed(ByVal BasicSpeed As Integer, ByVal StructureClass As Integer, ByVal TerrainCategory As String, ByVal k3 As Double, ByVal k4 As Double, Optional ByVal Height As Double = 10) As Double
        'Calculate k1 and k2 factors
        Dim k1 As Double = RiskCoefficient(BasicSpeed, StructureClass)
        Dim k2 As Double = TerrainHeightFactor(CInt(Height), TerrainCategory)

        'Calculate the design speed
        Return BasicSpeed * k1 * k2 * k3 * k4
    End Function

    ''' <summary>
    ''' Converts speed to pressure p = 0.6 × DesignSpeed², then applies kd × ka × kc, but the
    ''' product may never reduce p below 70%. Example: speed 44 gives p = 1161.6. Factors 0.9, 0.8
    ''' and 0.9 multiply to 0.648, which would give 752.7, so the 0.7 floor returns 813.12 instead.
    ''' </summary>
    Public Function CalculateDesignPressure(ByVal DesignSpeed As Double, ByVal kd As Double, ByVal ka As Double, ByVal kc As Double) As Double
        'Calculate the design pressure
        Dim p As Double = 0.6 * DesignSpeed * DesignSpeed
        Return Math.Max(p * kd * ka * kc, 0.7 * p)
    End Function
    ''' <summary>
    ''' Fills PressureHeightTable with one row per Table2 height, in Table2's ascending order. Each
    ''' row pairs the height with CalculateDesignPressure of the design speed at that height. The
    ''' other inputs pass through unchanged to both calculations, so InitialiseTables must already
    ''' have run.
    ''' </summary>
    Public Sub GeneratePressureTable(ByVal BasicSpeed As Integer, ByVal StructureClass As Integer, ByVal TerrainCategory As String, ByVal k3 As Double, ByVal k4 As Double, ByVal kd As Double, ByVal ka As Double, ByVal kc As Double)
        'Initialize the PressureHeightTable
        PressureHeightTable = New DataTable
        PressureHeightTable.Columns.Add("Height m", GetType(Integer))
        PressureHeightTable.Columns.Add("Pressure N/m2", GetType(Double))

        'Iterate through the Table2 and calculate the pressure for each height
        For Each row As DataRow In Table2.Rows
            ' row(0) is the Height column; it is converted implicitly to Double for the Height
            ' parameter and stored back in the integer height column.
            Dim DesignSpeed As Double = CalculateDesignSpeed(BasicSpeed, StructureClass, TerrainCategory, k3, k4, row(0))
            PressureHeightTable.Rows.Add(row(0), CalculateDesignPressure(DesignSpeed, kd, ka, kc))

        Next
    End Sub
    ''' <summary>
    ''' Returns the internal coefficient for an opening position and wind direction given as
    ''' ComboBox3 and ComboBox4 keys. Any key pair not listed falls through both Select blocks and
    ''' returns 0.
    ''' </summary>
    Public Function CpiWallOpening(ByVal OpeningLocation As String, ByVal WindLocation As String) As Double            'OB OL OS            W WO S
        Select Case OpeningLocation
            Case "OB"
                Select Case WindLocation
                    Case "W"
                        Return 0.8
                    Case "WO"
                        Return -0.4
                    Case "S"
                        Return -0.5
                End Select
            Case "OL"
                Select Case WindLocation
                    Case "W"
                        Return 0.8
                    Case "WO"
                        Return -0.3
                    Case "S"
                        Return -0.7
                End Select
            Case "OS"
                Select Case WindLocation
                    Case "W"
                        Return 0.8
                    Case "WO"
                        Return -0.35
                    Case "S"
                        Return -0.6
                End Select
        End Select
        Return 0
    End Function
    ''' <summary>
    ''' Classifies the building by its height-to-B and L-to-B ratios and fills CpeWallSurface with
    ''' four face coefficients for wind at 0 and at 90 degrees. It then returns the set for
    ''' AngleDeg_wrt_X, interpolated for other angles and keyed A to D by array position.
    ''' </summary>
    Public Function CpeWallRectangularClad(ByVal L As Double, ByVal B As Double, ByVal BHeight As Double, ByVal AngleDeg_wrt_X As Double) As Dictionary(Of String, Double)
        CpeWallSurface.Clear()
        ' Example: L 20, B 10 and height 6 give h 0.6 and r 2, which is the second height band
        ' with r < 4, so wind at 0 degrees uses {0.7, -0.3, -0.7, -0.7}.
        Dim h As Double = BHeight / B
        Dim r As Double = L / B
        Select Case h
            Case Is <= 0.5
                Select Case r
                    Case Is <= 1.5
                        CpeWallSurface.Add(0, {0.7, -0.2, -0.5, -0.5})
                        CpeWallSurface.Add(90, {-0.5, -0.5, 0.7, -0.2})
                    Case Is < 4
                        CpeWallSurface.Add(0, {0.7, -0.25, -0.6, -0.6})
                        CpeWallSurface.Add(90, {-0.5, -0.5, 0.7, -0.1})
                End Select
            Case Is <= 1.5
                Select Case r
                    Case Is <= 1.5
                        CpeWallSurface.Add(0, {0.7, -0.25, -0.6, -0.6})
                        CpeWallSurface.Add(90, {-0.6, -0.6, 0.7, -0.25})
                    Case Is < 4
                        CpeWallSurface.Add(0, {0.7, -0.3, -0.7, -0.7})
                        CpeWallSurface.Add(90, {-0.5, -0.5, 0.7, -0.1})
                End Select
            Case Is < 6
                Select Case r
                    Case Is <= 1.5
                        CpeWallSurface.Add(0, {0.8, -0.25, -0.8, -0.8})
                        CpeWallSurface.Add(90, {-0.8, -0.8, 0.8, -0.25})
                    Case Is < 4
                        CpeWallSurface.Add(0, {0.7, -0.4, -0.7, -0.7})
                        CpeWallSurface.Add(90, {-0.5, -0.5, 0.8, -0.1})
                End Select
            ' In this band r is matched by equality, so only ratios of exactly 1, 1.5 or 2 fill
            ' the table.
            Case Is >= 6
                Select Case r
                    Case 1.5
                        CpeWallSurface.Add(0, {0.95, -1.85, -0.9, -0.9})
                        CpeWallSurface.Add(90, {-0.8, -0.8, 0.9, -0.85})
                    Case 1
                        CpeWallSurface.Add(0, {0.95, -1.25, -0.7, -0.7})
                        CpeWallSurface.Add(90, {-0.7, -0.7, 0.95, -1.25})
                    Case 2
                        CpeWallSurface.Add(0, {0.85, -0.75, -0.75, -0.75})
                        CpeWallSurface.Add(90, {-0.75, -0.75, 0.85, -0.75})
                End Select
        End Select
        ' An empty table means the ratios matched no listed case, for instance r of 4 or more. The
        ' user is told, and every face gets 0, so callers still receive keys A to D.
        If CpeWallSurface.Count = 0 Then
            MsgBox("Error check X Y Height and refer Table 5 IS 857-3:2015")
            Return New Dictionary(Of String, Double) From {
            {"A", 0},
            {"B", 0},
            {"C", 0},
            {"D", 0}}
        End If
        ' Exactly 0 or 90 uses the stored row. Any other angle is interpolated linearly, and
        ' angles outside 0 to 90 are extrapolated along the same line. Example: at 45 degrees,
        ' face A of the row above becomes halfway between 0.7 and -0.5, which is 0.1.
        Select Case AngleDeg_wrt_X
            Case 0
                Return CpeWallConvert(CpeWallSurface.Item(0))
            Case 90
                Return CpeWallConvert(CpeWallSurface.Item(90))
            Case Else
                Return CpeWallConvert(CpeWallAngleInterpolate(CpeWallSurface, AngleDeg_wrt_X))
        End Select
    End Function
    ''' <summary>
    ''' Blends each of the four face coefficients linearly between the 0 and 90 degree entries, so
    ''' at 30 degrees each result lies one third of the way from the 0 degree value. CpeDict must
    ''' hold both keys.
    ''' </summary>
    Public Function CpeWallAngleInterpolate(ByVal CpeDict As Dictionary(Of Double, Array), ByVal AngleDeg_wrt_X As Double) As Array
        Dim CpeArray(3) As Double
        CpeArray(0) = Interpolate(0, 90, CpeDict(0)(0), CpeDict(90)(0), AngleDeg_wrt_X)
        CpeArray(1) = Interpolate(0, 90, CpeDict(0)(1), CpeDict(90)(1), AngleDeg_wrt_X)
        CpeArray(2) = Interpolate(0, 90, CpeDict(0)(2), CpeDict(90)(2), AngleDeg_wrt_X)
        CpeArray(3) = Interpolate(0, 90, CpeDict(0)(3), CpeDict(90)(3), AngleDeg_wrt_X)
        Return CpeArray
    End Function
    ''' <summary>
    ''' Maps array positions 0 to 3 to faces A to D, so the array needs at least four elements.
    ''' </summary>
    Public Function CpeWallConvert(ByVal CpeArray() As Double) As Dictionary(Of String, Double)
        Return New Dictionary(Of String, Double) From {
                {"A", CpeArray(0)},
                {"B", CpeArray(1)},
                {"C", CpeArray(2)},
                {"D", CpeArray(3)}
        }
    End Function
    ''' <summary>
    ''' Linear interpolation through (X1, Y1) and (X2, Y2), written from the X2 end so the bracket
    ''' may be given in either order; RiskCoefficient passes the higher speed first. An X outside
    ''' the bracket is extrapolated along the same line, and X1 must differ from X2.
    ''' </summary>
    Public Function Interpolate(ByVal X1 As Double, ByVal X2 As Double, ByVal Y1 As Double, ByVal Y2 As Double, ByVal X As Double) As Double
        Return Y2 - (X2 - X) * (Y2 - Y1) / (X2 - X1)
    End Function
    ''' <summary>
    ''' Chooses one of three roof tables by the ratio H / W; each table is keyed by roof angle and
    ''' holds four values per angle. The chosen table is interpolated to RAngle, then spread across
    ''' wind angle into coefficients E to H. A ratio of 5 or more matches no case and returns zeros
    ''' after a message.
    ''' </summary>
    Public Function CpePitchedRoof(ByVal W As Double, ByVal H As Double, ByVal RAngle As Double, ByVal WAngle As Double) As Dictionary(Of String, Double)
        CpePitched.Clear()
        Dim Ratio As Double = H / W
        Select Case Ratio
            Case Is <= 0.5
                CpePitched.Add(0, {-0.8, -0.4, -0.8, -0.4})
                CpePitched.Add(5, {-0.9, -0.4, -0.8, -0.4})
                CpePitched.Add(10, {-1.2, -0.4, -0.8, -0.6})
                CpePitched.Add(20, {-0.4, -0.4, -0.7, -0.6})
                CpePitched.Add(30, {0, -0.4, -0.7, -0.6})
                CpePitched.Add(45, {0.3, -0.5, -0.7, -0.6})
                CpePitched.Add(60, {0.7, -0.6, -0.7, -0.6})
            Case Is <= 1.5
                CpePitched.Add(0, {-0.8, -0.6, -1.0, -0.6})
                CpePitched.Add(5, {-0.9, -0.6, -0.9, -0.6})
                CpePitched.Add(10, {-1.1, -0.6, -0.8, -0.6})
                CpePitched.Add(20, {-0.7, -0.5, -0.8, -0.6})
                CpePitched.Add(30, {-0.2, -0.5, -0.8, -0.8})
                CpePitched.Add(45, {0.2, -0.5, -0.8, -0.8})
                CpePitched.Add(60, {0.6, -0.5, -0.8, -0.6})
            Case Is < 5
                CpePitched.Add(0, {-0.7, -0.6, -0.9, -0.7})
                CpePitched.Add(5, {-0.7, -0.6, -0.8, -0.8})
                CpePitched.Add(10, {-0.7, -0.6, -0.8, -0.8})
                CpePitched.Add(20, {-0.8, -0.6, -0.8, -0.8})
                CpePitched.Add(30, {-1.0, -0.5, -0.8, -0.7})
                CpePitched.Add(40, {-0.2, -0.5, -0.8, -0.7})
                CpePitched.Add(50, {0.2, -0.5, -0.8, -0.7})
                CpePitched.Add(60, {0.5, -0.5, -0.8, -0.7})
        End Select
        If CpePitched.Count = 0 Then
            MsgBox("Error check X Y Height and refer Table 6 IS 857-3:2015")
            Return New Dictionary(Of String, Double) From {
            {"E", 0},
            {"F", 0},
            {"G", 0},
            {"H", 0}}
        End If
        ' Order matters here: the roof-angle step reduces the table to one four-value row, and the
        ' wind-angle step needs that row as its input.
        Return CpePitchedWindAngleInterpolate(CpeRoofAngleInterpolate(CpePitched, RAngle), WAngle)
    End Function
    ''' <summary>
    ''' An exact roof angle returns the stored row. Otherwise the nearest keys above and below
    ''' RAngle are found, and each of the four values is interpolated between them. The two scans
    ''' rely on the keys having been added in ascending order.
    ''' </summary>
    Public Function CpeRoofAngleInterpolate(ByVal CpeDict As Dictionary(Of Double, Array), ByVal RAngle As Double) As Array
        Dim CpeArray(3) As Double
        Dim lowKey As Double
        Dim highKey As Double
        Dim dictKeys As List(Of Double) = New List(Of Double)(CpeDict.Keys)
        If CpeDict.ContainsKey(RAngle) Then
            CpeArray = CpeDict(RAngle)
        Else
            For Each key As Double In dictKeys
                ' If the key is greater than the angle, set the highKey and exit the loop
                If key > RAngle Then
                    highKey = key
                    Exit For
                End If
            Next
            ' Reverse the list of keys to start from the highest value
            dictKeys.Reverse()

            For Each key As Double In dictKeys
                ' If the key is less than the angle, set the lowKey and exit the loop
                If key < RAngle Then
                    lowKey = key
                    Exit For
                End If
            Next
            ' Example: RAngle 15 in the first pitched table brackets 10 (-1.2) and 20 (-0.4),
            ' which gives -0.8 for the first value.
            CpeArray(0) = Interpolate(lowKey, highKey, CpeDict(lowKey)(0), CpeDict(highKey)(0), RAngle)
            CpeArray(1) = Interpolate(lowKey, highKey, CpeDict(lowKey)(1), CpeDict(highKey)(1), RAngle)
            CpeArray(2) = Interpolate(lowKey, highKey, CpeDict(lowKey)(2), CpeDict(highKey)(2), RAngle)
            CpeArray(3) = Interpolate(lowKey, highKey, CpeDict(lowKey)(3), CpeDict(highKey)(3), RAngle)
        End If
        Return CpeArray

    End Function
    ''' <summary>
    ''' Produces E to H by blending one of the first two inputs, used at wind angle 0, with one of
    ''' the last two, used at 90. E uses values 0 and 2, F uses 0 and 3, G uses 1 and 2, and H uses
    ''' 1 and 3. Example: {-0.8, -0.4, -0.8, -0.4} at 45 degrees gives E -0.8, F -0.6, G -0.6 and H
    ''' -0.4.
    ''' </summary>
    Public Function CpePitchedWindAngleInterpolate(ByVal CpeData As Double(), ByVal WAngle As Double) As Dictionary(Of String, Double)
        Dim Q_HGFE As Double = CpeData(0)
        Dim Q_LKJI As Double = CpeData(1)
        Dim F_HGFE As Double = CpeData(2)
        Dim F_LKJI As Double = CpeData(3)
        Dim E As Double = Interpolate(0, 90, Q_HGFE, F_HGFE, WAngle)
        Dim F As Double = Interpolate(0, 90, Q_HGFE, F_LKJI, WAngle)
        Dim G As Double = Interpolate(0, 90, Q_LKJI, F_HGFE, WAngle)
        Dim H As Double = Interpolate(0, 90, Q_LKJI, F_LKJI, WAngle)
        Return New Dictionary(Of String, Double) From {
            {"E", E},
            {"F", F},
            {"G", G},
            {"H", H}}
    End Function
    ''' <summary>
    ''' Fills the mono-roof table only when BH / BW is under 2, then brackets RAngle among its keys
    ''' as CpeRoofAngleInterpolate does, but over ten values. It then picks two pairs of those
    ''' values according to Invert and interpolates them across WAngle to give H and L.
    ''' </summary>
    Public Function CpeMonoRoof(ByVal BH As Double, ByVal BW As Double, ByVal RAngle As Double, ByVal WAngle As Double, ByVal Invert As Double) As Dictionary(Of String, Double)
        CpeMono.Clear()
        Dim Hnew As Double
        Dim Lnew As Double
        ' Built while Hnew and Lnew are still 0, so this dictionary holds zeros; it is what the
        ' empty-table branch returns.
        Dim CpeWindwardDict As New Dictionary(Of String, Double) From {
            {"H", Hnew},
            {"L", Lnew}}
        If BH / BW < 2 Then
            CpeMono.Add(0, {-1, -0.5, -1, -0.9, -1, -0.5, -0.9, -1, -0.5, -1})
            CpeMono.Add(5, {-1, -0.5, -1, -0.9, -1, -0.5, -0.9, -1, -0.5, -1})
            CpeMono.Add(10, {-1, -0.5, -1, -0.8, -1, -0.5, -0.8, -1, -0.4, -1})
            CpeMono.Add(15, {-0.9, -0.5, -1, -0.7, -1, -0.5, -0.6, -1, -0.3, -1})
            CpeMono.Add(20, {-0.8, -0.5, -1, -0.6, -0.9, -0.5, -0.5, -1, -0.4, -1})
            CpeMono.Add(25, {-0.7, -0.5, -1, -0.6, -0.8, -0.5, -0.3, -0.9, -0.1, -0.9})
            CpeMono.Add(30, {-0.5, -0.5, -1, -0.6, -0.8, -0.5, -0.1, -0.6, 0, -0.6})
        End If

        Dim CpeArray(9) As Double
        Dim lowKey As Double
        Dim highKey As Double
        Dim dictKeys As List(Of Double) = New List(Of Double)(CpeMono.Keys)
        ' An exact angle takes the stored row as it is. With no table, when BH / BW is 2 or more,
        ' ContainsKey fails, so that case always reaches the empty-table check in the Else branch.
        If CpeMono.ContainsKey(RAngle) Then
            CpeArray = CpeMono(RAngle)
        Else
            For Each key As Double In dictKeys
                ' If the key is greater than the angle, set the highKey and exit the loop
                If key > RAngle Then
                    highKey = key
                    Exit For
                End If
            Next
            ' Reverse the list of keys to start from the highest value
            dictKeys.Reverse()
            For Each key As Double In dictKeys
                ' If the key is less than the angle, set the lowKey and exit the loop
                If key < RAngle Then
                    lowKey = key
                    Exit For
                End If
            Next
            If CpeMono.Count = 0 Then
                MsgBox("Error check Angles and refer Table 7 IS 857-3:2015")
                Return CpeWindwardDict
            End If
            CpeArray(0) = Interpolate(lowKey, highKey, CpeMono(lowKey)(0), CpeMono(highKey)(0), RAngle)
            CpeArray(1) = Interpolate(lowKey, highKey, CpeMono(lowKey)(1), CpeMono(highKey)(1), RAngle)
            CpeArray(2) = Interpolate(lowKey, highKey, CpeMono(lowKey)(2), CpeMono(highKey)(2), RAngle)
            CpeArray(3) = Interpolate(lowKey, highKey, CpeMono(lowKey)(3), CpeMono(highKey)(3), RAngle)
            CpeArray(4) = Interpolate(lowKey, highKey, CpeMono(lowKey)(4), CpeMono(highKey)(4), RAngle)
            CpeArray(5) = Interpolate(lowKey, highKey, CpeMono(lowKey)(5), CpeMono(highKey)(5), RAngle)
            CpeArray(6) = Interpolate(lowKey, highKey, CpeMono(lowKey)(6), CpeMono(highKey)(6), RAngle)
            CpeArray(7) = Interpolate(lowKey, highKey, CpeMono(lowKey)(7), CpeMono(highKey)(7), RAngle)
            CpeArray(8) = Interpolate(lowKey, highKey, CpeMono(lowKey)(8), CpeMono(highKey)(8), RAngle)
            CpeArray(9) = Interpolate(lowKey, highKey, CpeMono(lowKey)(9), CpeMono(highKey)(9), RAngle)
        End If

        ' Invert 0 uses values 0 to 4, and any other Invert uses values 4, 6, 7, 8 and 9. Up to 45
        ' degrees, each result runs from its wind-angle-0 value to its 45 value; from 45 to 90,
        ' both head toward value 4. A WAngle above 90 leaves H and L at 0. Example: RAngle 10,
        ' Invert 0 and WAngle 30 give H -1 and L -0.7.
        If Invert <> 0 Then
            If WAngle <= 45 Then
                Hnew = Interpolate(0, 45, CpeArray(8), CpeArray(6), WAngle)
                Lnew = Interpolate(0, 45, CpeArray(9), CpeArray(7), WAngle)
            ElseIf WAngle <= 90 Then
                Hnew = Interpolate(45, 90, CpeArray(6), CpeArray(4), WAngle)
                Lnew = Interpolate(45, 90, CpeArray(7), CpeArray(4), WAngle)
            End If
        Else
            If WAngle <= 45 Then
                Hnew = Interpolate(0, 45, CpeArray(0), CpeArray(2), WAngle)
                Lnew = Interpolate(0, 45, CpeArray(1), CpeArray(3), WAngle)
            ElseIf WAngle <= 90 Then
                Hnew = Interpolate(45, 90, CpeArray(2), CpeArray(4), WAngle)
                Lnew = Interpolate(45, 90, CpeArray(3), CpeArray(4), WAngle)
            End If

        End If
        Return New Dictionary(Of String, Double) From {
            {"H", Hnew},
            {"L", Lnew}}
    End Function
    ''' <summary>
    ''' Pairs each external coefficient with Cpi both added and subtracted, and returns the largest
    ''' magnitude among the results. Example: A 0.7 and B -0.5 with Cpi 0.2 give 0.5, 0.9, -0.7 and
    ''' -0.3, so 0.9. An empty Cpe leaves the list empty, and Max throws.
    ''' </summary>
    Public Function MaxCoeff(ByVal Cpe As Dictionary(Of String, Double), ByVal Cpi As Single) As Single
        Dim CpeList As New List(Of Single)
        For Each kvp As KeyValuePair(Of String, Double) In Cpe
            CpeList.Add(kvp.Value - Cpi)
            CpeList.Add(kvp.Value + Cpi)
        Next
        Return Math.Max(Math.Abs(CpeList.Max), Math.Abs(CpeList.Min))
    End Function
    ''' <summary>
    ''' Linearly interpolates the pressure between the two rows of PressureHeightTable that bracket
    ''' Height, so GeneratePressureTable must run first and heights must ascend. Up to the first
    ''' row's height the first row's pressure is returned, since k2 is constant there; beyond the
    ''' last row low and high are the same row. For example, Height 12 uses the 10 and 15 rows, 40%
    ''' of the way from 10.
    ''' </summary>
    Public Function Pressure(ByVal Height As Single) As Single 'Pressure N/m2
        Dim low As DataRow
        Dim high As DataRow
        ' low trails high by one row, so when the loop exits the pair brackets Height. The first
        ' row is handled separately because no row lies below it.
        For Each r As DataRow In PressureHeightTable.Rows
            high = r
            If Not IsNothing(low) Then
                If Height > low.Item(0) And Height <= r.Item(0) Then
                    Exit For
                End If
            Else
                If Height <= r.Item(0) Then
                    Return CSng(r.Item(1))
                End If
            End If
            low = r
        Next
        Return CSng(Interpolate(CDbl(low.Item(0)), CDbl(high.Item(0)), CDbl(low.Item(1)), CDbl(high.Item(1)), Height))
    End Function

End Module
