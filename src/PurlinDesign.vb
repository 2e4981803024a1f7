' Sizes a roof purlin by walking a catalogue of steel sections until one passes every strength and
' serviceability check, with one search routine per section family: channels or I-sections,
' angles, boxes and pipes. Each routine starts at the named section fetched through ImportXML. It
' builds axis loads from roof angle, spacing, sheeting, live and wind inputs, combines them in
' LoadCombinations, and runs its checks in a fixed order. On a failing check it fetches the next
' section and retries. The module-level dictionaries and the four public result fields are
' rewritten on every call, and WriteCalc appends the working to the form's calculation text, which
' ClearCalc empties.
Imports System.Windows.Forms
Imports System.Math
Module PurlinDesign


    ''' <summary>
    ''' Filled in only after a design routine's search loop ends, from its last trial: design moment
    ''' capacities in N·mm and plastic moduli in mm³. They are not reset between calls, so a caller
    ''' reading them must run a design routine first.
    ''' </summary>
    Public Moment33, Moment22, SectionMod33, SectionMod22 As Single

    ''' <summary>
    ''' Pass/fail flags that decide the returned text; any False left in here after the loop makes
    ''' the routine return "Unable to Design". Keys are check labels, so each trial needs a fresh
    ''' dictionary or Add would throw on a repeated label.
    ''' </summary>
    Dim Safe_Checks_Design As New Dictionary(Of String, Boolean)
    ''' <summary>
    ''' Same checks as Safe_Checks_Design, written to the checklist box. Slenderness failures with
    ''' SlendernessCheck off land only here, so they are shown but do not block the design.
    ''' </summary>
    Dim Safe_Checks_Display As New Dictionary(Of String, Boolean)

    ''' <summary>
    ''' Tries channel or I-sections starting at Section and returns "Designed Safely  " plus the
    ''' accepted label, or "Unable to Design". Pressure is in N/m², sheet and live loads are in
    ''' kN/m², span and spacing are in m, fy is in N/mm², and Deflection is the span divisor.
    ''' Failing the modulus, enforced slenderness, interaction, shear or deflection checks advances
    ''' to the next catalogue row. Failing the flange, web, buckling or bending checks only records
    ''' False.
    ''' </summary>
    Public Function C_I_Design(ByVal Pressure_Nperm2 As Single, ByVal SheetL_kNperm2 As Single, ByVal LL_kNperm2 As Single, ByVal RoofAngle As Single, ByVal PurlinSpacing_m As Single,
                               ByVal Span_m As Single, ByVal fy_Npermm2 As Single, Optional Deflection As Integer = 180, Optional Section As String = "ISMC75",
                               Optional SlendernessCheck As Boolean = True, Optional OPCListBox As CheckedListBox = Nothing) As String

        ' Only the four-character prefix matters later: "ISMB" halves the flange width used in the
        ' flange ratio.
        Dim Spec As String = Microsoft.VisualBasic.Left(Section, 4)
        ' The DataRow holds catalogue values in cm-based units; the block inside the loop scales
        ' them to mm.
        Dim S As DataRow = ImportXML.SectionFetch(Section)
        Dim Z33, Z22 As Single
        Dim Md33, Md22 As Double
        ' Converted once, before the loop, because RoofAngle is reused on every trial and a
        ' conversion inside the loop would compound.
        RoofAngle = RoofAngle * PI / 180 'degrees to radians for Cos and Sin
        ' The last run's checks are already shown, so the first trial has none to flush.
        Safe_Checks_Display = New Dictionary(Of String, Boolean)
        Do

            ' The And here does not short-circuit, but both sides are cheap. True (-1) And Count
            ' gives a nonzero value exactly when a list box exists and the previous trial left
            ' entries. The previous trial's checklist is therefore flushed just before the next
            ' trial header.
            If Not IsNothing(OPCListBox) And Safe_Checks_Display.Count Then
                For Each key In Safe_Checks_Display
                    OPCListBox.Items.Add(key.Key.ToString, key.Value)
                Next
            End If

            ' Section must track the current row because NextSectionFetch looks up the following
            ' row from this label, and the return text reports it.
            Section = S("LABEL")

            If Not IsNothing(OPCListBox) Then
                OPCListBox.Items.Add("", False)
                OPCListBox.Items.Add("- Trial Section: " & Section & " -", False)
                ' Selecting the newly added header keeps the current trial in view while the list
                ' grows.
                OPCListBox.SetSelected(OPCListBox.Items.Count - 1, True)
            End If
            WriteCalc(" ", True)
            WriteCalc("Trial Section:" & Section, True)

            ' Both dictionaries are recreated per trial, so the result and the checklist reflect
            ' only the last section tried.
            Safe_Checks_Design = New Dictionary(Of String, Boolean)
            Safe_Checks_Display = New Dictionary(Of String, Boolean)

            ' Scale factors take cm to mm (×10), cm² to mm² (×100), cm³ to mm³ (×1000) and cm⁴ to
            ' mm⁴ (×10000), so all later math is in N and mm.
            Dim D As Single = S("D") * 10
            Dim BF As Single = S("BF") * 10
            Dim TF As Single = S("TF") * 10
            Dim TW As Single = S("TW") * 10
            Dim A As Single = S("A") * 100
            Dim I33 As Single = S("I33") * 10000
            Z33 = S("Z33") * 1000
            Dim AS3 As Single = S("AS3") * 100
            Dim I22 As Single = S("I22") * 10000
            Z22 = S("Z22") * 1000
            Dim AS2 As Single = S("AS2") * 100
            Dim R33 As Single = S("R33") * 10
            Dim R22 As Single = S("R22") * 10

            ' Material partial factor, dividing every resistance below: moment capacities, shear
            ' capacities and the required modulus.
            Dim GM0 As Double = 1.1
            Dim hw As Single = D - 2 * TF
            'Determination Of the DEAD and Live Load


            Dim SW As Double = A * 0.000001 * 7850 * 9.8 'per meter Length kN/m3 * m2
            ' The area in mm² times 1e-6 gives m², and times 7850 and 9.8 gives N/m. For A = 1000
            ' mm² that is about 76.9 N/m, logged as 0.077 kN/m.
            Dim SW33 As Double = SW * Cos(RoofAngle)
            Dim SW22 As Double = SW * Sin(RoofAngle)
            WriteCalc("SelfWeight along 33 : " & String.Format("{0} kN/m", Math.Round(SW33 / 1000, 3)), True)
            WriteCalc("SelfWeight along 22 : " & String.Format("{0} kN/m", Math.Round(SW22 / 1000, 3)), True)
            'The Self weight is already in dead load


            Dim SL As Single = SheetL_kNperm2 * 1000 * PurlinSpacing_m 'N/m
            ' The sheet load per area, converted from kN to N and spread over the purlin spacing,
            ' gives N/m. For example, 0.1 kN/m² at 1.5 m spacing gives 150 N/m, split by cos and
            ' sin of the slope.
            Dim SL33 As Double = SL * Cos(RoofAngle)
            Dim SL22 As Double = SL * Sin(RoofAngle)
            WriteCalc("SheetLoad along 33 : " & String.Format("{0} kN/m", Math.Round(SL33 / 1000, 3)), True)
            WriteCalc("SheetLoad along 22 : " & String.Format("{0} kN/m", Math.Round(SL22 / 1000, 3)), True)


            Dim LL As Single = LL_kNperm2 * 1000 * PurlinSpacing_m 'N/m
            Dim LL33 As Double = LL * Cos(RoofAngle) 'LL is Vertical
            Dim LL22 As Double = LL * Sin(RoofAngle)
            WriteCalc("LiveLoad along 33 : " & String.Format("{0} kN/m", Math.Round(LL33 / 1000, 3)), True)
            WriteCalc("LiveLoad along 22 : " & String.Format("{0} kN/m", Math.Round(LL22 / 1000, 3)), True)


            '+ve according to the direction in FBD the direction is not along the section normal
            Dim WindL As Single = Pressure_Nperm2 * PurlinSpacing_m
            ' Wind is Pressure times spacing in N/m. It is not split by angle and is only fed to
            ' the 33 axis.
            WriteCalc("WindLoad along 33 : " & String.Format("{0} kN/m", Math.Round(WindL / 1000, 3)), True)


            ' The 33 combination takes the full vertical SW, SL and LL rather than their cosine
            ' parts, plus wind. The 22 combination takes the sine parts and zero wind, so wind
            ' never adds to minor-axis demand.
            Dim Loads33 As Dictionary(Of String, Single) = LoadCombinations(SW, SL, LL, WindL)
            Dim Loads22 As Dictionary(Of String, Single) = LoadCombinations(SW22, SL22, LL22, 0)


            ' Factored (Strength) loads drive moments and shear; unfactored (Service) loads drive
            ' deflection only.
            Dim Udes As Single = Loads33("Strength")
            Dim Udes22 As Single = Loads22("Strength")

            Dim U As Single = Loads33("Service")
            Dim U22 As Single = Loads22("Service")

            WriteCalc("UltimateLoad along 33 : " & String.Format("{0} kN/m", Math.Round(Udes / 1000, 3)), True)
            WriteCalc("UltimateLoad along 22 : " & String.Format("{0} kN/m", Math.Round(Udes22 / 1000, 3)), True)

            WriteCalc("UltimateLoad along 33 : " & String.Format("{0} kN/m", Math.Round(U / 1000, 3)), True)
            WriteCalc("UltimateLoad along 22 : " & String.Format("{0} kN/m", Math.Round(U22 / 1000, 3)), True)

            ' M = wL²/10, turned from N·m to N·mm by ×1000. For example, Udes = 2000 N/m on a 5 m
            ' span gives 2000×25/10 = 5000 N·m = 5e6 N·mm, logged as 5 kN.m.
            Dim M33 As Single = Udes * Span_m * Span_m / 10 * 1000
            Dim M22 As Single = Udes22 * Span_m * Span_m / 10 * 1000
            WriteCalc("DesignMoment along 33 : " & String.Format("{0} kN.m", Math.Round(M33 / 1000 / 1000, 3)), True)
            WriteCalc("DesignMoment along 22 : " & String.Format("{0} kN.m", Math.Round(M22 / 1000 / 1000, 3)), True)

            ' End shear as wL/2 in N; the same 2000 N/m over 5 m gives 5000 N.
            Dim VDes33 As Single = Udes * Span_m / 2
            Dim VDes22 As Single = Udes22 * Span_m / 2


            ' Minor-axis moment is turned into extra major-axis modulus by the factor
            ' 2.5·(D−2TF)/BF. For M33 = 5e6, M22 = 1e6, fy = 250, D−2TF = 132 and BF = 75, the
            ' result is 22000 + 1e6×1.1×4.4/250 = 41360 mm³, or 41.36 cm³.
            Dim Zreqd33 As Double = (M33 * GM0) / fy_Npermm2 + (M22 * GM0 * 2.5 * (D - 2 * TF) / BF) / fy_Npermm2 'NOTE over here Z33 = WPL33 and Z22=WPL22
            WriteCalc("Major Section Modulus Required : " & String.Format("{0} cm3", Math.Round(Zreqd33 / 1000, 3)), True)

            ' Both moduli are scaled by 1.15 before any comparison; the same scaled values set
            ' Md33 and Md22 further down.
            Dim Z33Corroded As Double = Z33 * 1.15
            Dim Z22Corroded As Double = Z22 * 1.15
            ' A failing modulus skips every remaining check for this section, so its checklist
            ' shows only this one entry before the next trial.
            If Zreqd33 > Z33Corroded Then
                Safe_Checks_Design.Add(String.Format("Section Modulus({0}) > Required({1})", Math.Round(Z33Corroded / 1000, 3), Math.Round(Zreqd33 / 1000, 3)), False)
                Safe_Checks_Display.Add(String.Format("Section Modulus({0}) > Required({1})", Math.Round(Z33Corroded / 1000, 3), Math.Round(Zreqd33 / 1000, 3)), False)
                WriteCalc(String.Format("Section Modulus({0}) > Required({1})", Math.Round(Z33Corroded / 1000, 3), Math.Round(Zreqd33 / 1000, 3)), True)
                Dim NextSection As DataRow = ImportXML.NextSectionFetch(Section)
                ' The catalogue end is recognised when NextSectionFetch hands back a row whose
                ' label equals the current one; the loop then stops with this failed trial as the
                ' result.
                If NextSection("LABEL") = S("LABEL") Then
                    MsgBox("List of Sections Ended")
                    WriteCalc("No More Sections Left", True)
                    Exit Do
                Else
                    S = NextSection
                    Continue Do
                End If
            Else
                Safe_Checks_Design.Add(String.Format("Section Modulus({0}) > Required({1})", Math.Round(Z33Corroded / 1000, 3), Math.Round(Zreqd33 / 1000, 3)), True)
                Safe_Checks_Display.Add(String.Format("Section Modulus({0}) > Required({1})", Math.Round(Z33Corroded / 1000, 3), Math.Round(Zreqd33 / 1000, 3)), True)
                WriteCalc(String.Format("Section Modulus({0}) > Required({1})", Math.Round(Z33Corroded / 1000, 3), Math.Round(Zreqd33 / 1000, 3)), True)
            End If

            ' Yield-strength ratio used to scale the width-to-thickness limits: 1.0 at fy = 250
            ' and about 0.845 at fy = 350.
            Dim ep As Double = (250 / fy_Npermm2) ^ 0.5

            Dim BFCheck As Single
            If Spec = "ISMB" Then
                BFCheck = BF / 2
            Else
                BFCheck = BF
            End If


            'TABLE 2- FOR the Compression Flanges
            If BFCheck / TF < 9.4 * ep Then
                Safe_Checks_Design.Add("Flange Plastic", True)
            Else
                Safe_Checks_Design.Add("Flange Plastic", False)
            End If

            If BFCheck / TF < 9.4 * ep Then
                Safe_Checks_Display.Add("Flange Plastic", True)
            Else
                Safe_Checks_Display.Add("Flange Plastic", False)
            End If

            ' The log line is written whatever the outcome above; the checklist holds the actual
            ' pass or fail.
            WriteCalc("Table 2 Flange Plastic Check - b/tf < 9.4 - Satisfied", True)
            'FOR TABLE 2 Web Plastic
            If hw / TW < 42 * ep Then
                Safe_Checks_Design.Add("Web Plastic", True)
            Else
                Safe_Checks_Design.Add("Web Plastic", False)
            End If

            If hw / TW < 42 * ep Then
                Safe_Checks_Display.Add("Web Plastic", True)
            Else
                Safe_Checks_Display.Add("Web Plastic", False)
            End If

            WriteCalc("Table 2 Web Plastic Check - d/tw < 42 - Satisfied", True)


            ' Span in mm over radius of gyration in mm. For example, 5000 mm / 50 mm = 100, which
            ' passes the 250 limit.
            If Span_m * 1000 / R33 < 250 Then
                Safe_Checks_Design.Add("Slenderness Check 33", True)
                Safe_Checks_Display.Add("Slenderness Check 33", True)
                WriteCalc("Table 3 Slenderness Check 33 Direction" & "-" & " " & Span_m * 1000 & " / " & R33 & " = " & Math.Round(Span_m * 1000 / R33, 3) & " " & "<  250 - Satisfied", True)
            Else
                Safe_Checks_Display.Add("Slenderness Check 33", False)
                WriteCalc("Table 3 Slenderness Check 33 Direction" & "-" & " " & Span_m * 1000 & " / " & R33 & " = " & Math.Round(Span_m * 1000 / R33, 3) & " " & ">  250 - Not Satisfied", True)

                ' With SlendernessCheck off, a failing ratio is only shown in the checklist. The
                ' design dictionary gets no key for it, so it cannot block the result.
                If SlendernessCheck Then
                    Safe_Checks_Design.Add("Slenderness Check 33", False)
                    Dim NextSection As DataRow = ImportXML.NextSectionFetch(Section)
                    If NextSection("LABEL") = S("LABEL") Then
                        MsgBox("List of Sections Ended")
                        WriteCalc("No More Sections Left", True)
                        Exit Do
                    Else
                        S = NextSection
                        Continue Do
                    End If
                End If
            End If

            If (Span_m * 1000 / R22) < 250 Then
                Safe_Checks_Design.Add("Slenderness Check 22", True)
                Safe_Checks_Display.Add("Slenderness Check 22", True)
                WriteCalc("Table 3 Slenderness Check 22 Direction" & "-" & " " & Span_m * 1000 & " / " & R22 & " = " & Math.Round(Span_m * 1000 / R22, 3) & " " & "<  250 - Satisfied", True)
            Else
                Safe_Checks_Display.Add("Slenderness Check 22", False)
                WriteCalc("Table 3 Slenderness Check 22 Direction" & "-" & " " & Span_m * 1000 & " / " & R22 & " = " & Math.Round(Span_m * 1000 / R22, 3) & " " & ">  250 - Not Satisfied", True)

                If SlendernessCheck Then

                    Safe_Checks_Design.Add("Slenderness Check 22", False)
                    Dim NextSection As DataRow = ImportXML.NextSectionFetch(Section)
                    If NextSection("LABEL") = S("LABEL") Then
                        MsgBox("List of Sections Ended")
                        WriteCalc("No More Sections Left", True)
                        Exit Do
                    Else
                        S = NextSection
                        Continue Do
                    End If
                End If
            End If


            ' This is the same clear web depth as hw, recomputed for the shear buckling ratio
            ' against 67·ep.
            Dim hwbyd = D - 2 * TF

            'I guess the shear buckling designs conservative  in the classification of the Tables of failures
            If hwbyd / TW < 67 * ep Then
                Safe_Checks_Design.Add("Shear Buckling", True)
            Else
                Safe_Checks_Design.Add("Shear Buckling", False)
            End If

            If hwbyd / TW < 67 * ep Then
                Safe_Checks_Display.Add("Shear Buckling", True)
            Else
                Safe_Checks_Display.Add("Shear Buckling", False)

            End If
            WriteCalc("Shear Buckling Check - d/tw < 67 * eps - Satisfied", True)

            ' Capacity is the scaled modulus times fy over GM0, in N·mm. For Z33 = 40000 mm³ and
            ' fy = 250, it is 46000×250/1.1 ≈ 1.045e7 N·mm.
            Md33 = (Z33Corroded * fy_Npermm2) / GM0
            Md22 = (Z22Corroded * fy_Npermm2) / GM0

            ' For positive Z and fy, Md33 = 1.15·Z·fy/GM0 is below 1.2·Z·fy/GM0, so the outcome
            ' rests on Md33 exceeding the design moment M33.
            If Md33 < 1.2 * Z33 * fy_Npermm2 / GM0 And Md33 > M33 Then
                Safe_Checks_Design.Add("Major Axis Bending", True)
            Else
                Safe_Checks_Design.Add("Major Axis Bending", False)
            End If

            If Md33 < 1.2 * Z33 * fy_Npermm2 / GM0 And Md33 > M33 Then
                Safe_Checks_Display.Add("Major Axis Bending", True)
            Else
                Safe_Checks_Display.Add("Major Axis Bending", False)
            End If

            If Md22 < 1.2 * Z22 * fy_Npermm2 / GM0 And Md22 > M22 Then
                Safe_Checks_Design.Add("Minor Axis Bending", True)
            Else
                Safe_Checks_Design.Add("Minor Axis Bending", False)
            End If

            If Md22 < 1.2 * Z22 * fy_Npermm2 / GM0 And Md22 > M22 Then
                Safe_Checks_Display.Add("Minor Axis Bending", True)
            Else
                Safe_Checks_Display.Add("Minor Axis Bending", False)
            End If

            ' Linear interaction of the two axes. For example, 5e6/1e7 + 1e6/4e6 = 0.75 passes.
            ' The rounded ratio is part of the key, so each trial gets its own label.
            Dim Mint As Double = M33 / Md33 + M22 / Md22
            If Mint <= 1 Then
                Safe_Checks_Design.Add("Moment Interaction " & Math.Round(Mint, 3).ToString & "<1", True)
                Safe_Checks_Display.Add("Moment Interaction " & Math.Round(Mint, 3).ToString & "<1", True)
                WriteCalc("Moment Interaction" & "(" & Math.Round(Mint, 3) & ")" & " < 1", True)
            Else
                Safe_Checks_Design.Add("Moment Interaction " & Math.Round(Mint, 3).ToString & "<1", False)
                Safe_Checks_Display.Add("Moment Interaction " & Math.Round(Mint, 3).ToString & "<1", False)
                WriteCalc("Moment Interaction" & "(" & Math.Round(Mint, 3) & ")" & " > 1", True)
                Dim NextSection As DataRow = ImportXML.NextSectionFetch(Section)
                If NextSection("LABEL") = S("LABEL") Then
                    MsgBox("List of Sections Ended")
                    WriteCalc("No More Sections Left", True)
                    Exit Do
                Else
                    S = NextSection
                    Continue Do
                End If
            End If
            'Shear stress check

            Dim VD33 As Double = AS3 * fy_Npermm2 / GM0 / Sqrt(3)
            ' Shear capacity is the shear area times fy/(GM0·√3). For AS = 500 mm² and fy = 250,
            ' it is about 65.6 kN, compared with the wL/2 end shear.
            Dim VD22 As Double = AS2 * fy_Npermm2 / GM0 / Sqrt(3)


            ' Unlike the checks above, a shear failure here advances to the next section.
            If VD33 > VDes33 Then
                Safe_Checks_Design.Add("Major Shear", True)
                Safe_Checks_Display.Add("Major Shear", True)
                WriteCalc("Major Shear Check" & " " & "Shear Strength" & "(" & Math.Round(VD33 / 1000, 3) & " kN)" & " > " & "Design Shear" & " " & "(" & Math.Round(VDes33 / 1000, 3) & " kN)", True)
            Else
                Safe_Checks_Design.Add("Major Shear", False)
                Safe_Checks_Display.Add("Major Shear", False)
                WriteCalc("Major Shear Check" & " " & "Shear Strength" & "(" & Math.Round(VD33 / 1000, 3) & " kN)" & " < " & "Design Shear" & " " & "(" & Math.Round(VDes33 / 1000, 3) & " kN)", True)
                Dim NextSection As DataRow = ImportXML.NextSectionFetch(Section)
                If NextSection("LABEL") = S("LABEL") Then
                    MsgBox("List of Sections Ended")
                    WriteCalc("No More Sections Left", True)
                    Exit Do
                Else
                    S = NextSection
                    Continue Do
                End If
            End If

            If VD22 > VDes22 Then
                Safe_Checks_Design.Add("Minor Shear", True)
                Safe_Checks_Display.Add("Minor Shear", True)
                WriteCalc("Minor Shear Check" & " " & "Shear Strength" & "(" & Math.Round(VD22 / 1000, 3) & " kN)" & " > " & "Design Shear" & " " & "(" & Math.Round(VDes22 / 1000, 3) & " kN)", True)
            Else
                Safe_Checks_Design.Add("Minor Shear", False)
                Safe_Checks_Display.Add("Minor Shear", False)
                WriteCalc("Minor Shear Check" & " " & "Shear Strength" & "(" & Math.Round(VD22 / 1000, 3) & " kN)" & " < " & "Design Shear" & " " & "(" & Math.Round(VDes22 / 1000, 3) & " kN)", True)
                Dim NextSection As DataRow = ImportXML.NextSectionFetch(Section)
                If NextSection("LABEL") = S("LABEL") Then
                    MsgBox("List of Sections Ended")
                    WriteCalc("No More Sections Left", True)
                    Exit Do
                Else
                    S = NextSection
                    Continue Do
                End If
            End If

            'Deflection Check
            Dim E As Double = 200000
            ' The allowable deflection is span/Deflection in mm; 5 m with the default 180 gives
            ' 27.78 mm. Both axes share the same limit.
            Dim Dallow33 As Single = Span_m / Deflection * 1000
            Dim Dallow22 As Single = Span_m / Deflection * 1000

            ' This is 5WL³/(384EI) with W = U·Span in N, L in mm and E in N/mm², so the result is
            ' in mm. For U = 1500 N/m, a 5 m span and I = 1e7 mm⁴, it gives about 6.1 mm.
            Dim D33 As Double = 5 * (U * Span_m) * ((Span_m * 1000) ^ 3) / 384 / (E) / (I33)
            Dim D22 As Double = 5 * (U22 * Span_m) * ((Span_m * 1000) ^ 3) / 384 / (E) / I22

            ' Passing deflection is the only way the search accepts a section. The flags recorded
            ' earlier for this trial, including non-advancing False ones, stay with it.
            If D33 < Dallow33 And D22 < Dallow22 Then
                Safe_Checks_Design.Add("Deflection Span/" & Deflection, True)
                Safe_Checks_Display.Add("Deflection Span/" & Deflection, True)
                WriteCalc("Allowable Deflection " & "Span/" & Deflection & " mm" & " = " & Math.Round(Dallow33, 3) & " < " & "Actual Deflection " & "(" & Math.Round(D33, 3) & " mm)", True)
                Exit Do
            Else

                Safe_Checks_Design.Add("Deflection Span/" & Deflection, False)
                Safe_Checks_Display.Add("Deflection Span/" & Deflection, False)

                WriteCalc("Allowable Deflection " & "Span/" & Deflection & " mm" & " = " & Math.Round(Dallow33, 3) & " > " & "Actual Deflection " & "(" & Math.Round(D33, 3) & " mm)", True)
                ' There is no Continue Do after advancing, because this is the last statement in
                ' the loop body.
                Dim NextSection As DataRow = ImportXML.NextSectionFetch(Section)
                If NextSection("LABEL") = S("LABEL") Then
                    MsgBox("List of Sections Ended")
                    WriteCalc("No More Sections Left", True)
                    Exit Do
                Else
                    S = NextSection
                End If
            End If
        Loop

        ' The values come from the last trial processed. Md33 and Md22 stay as last set, because a
        ' trial that failed before the capacity step does not assign them.
        Moment33 = Md33
        Moment22 = Md22
        SectionMod33 = Z33
        SectionMod22 = Z22

        ' The final trial's checklist is never flushed at the loop top, so it is written here once
        ' the search ends.
        If Not IsNothing(OPCListBox) Then
            For Each key In Safe_Checks_Display
                OPCListBox.Items.Add(key.Key.ToString, key.Value)
            Next
        End If



        ' Any False remaining from the last trial decides the result, whether the loop ended by
        ' acceptance or by running out of sections.
        If Safe_Checks_Design.ContainsValue(False) Then
            Return "Unable to Design"
        Else
            Return "Designed Safely  " & Section
        End If
    End Function
    ''' <summary>
    ''' Runs the same section search for angles starting at Section, with the same units and return
    ''' text. It writes nothing to the calculation text, only to the checklist box. It never checks
    ''' slenderness, so SlendernessCheck has no effect. Only modulus, interaction and deflection
    ''' failures move to the next section.
    ''' </summary>
    Public Function Angle_Design(ByVal Pressure_Nperm2 As Single, ByVal SheetL_kNperm2 As Single, ByVal LL_kNperm2 As Single, ByVal RoofAngle As Single, ByVal PurlinSpacing_m As Single,
                               ByVal Span_m As Single, ByVal fy_Npermm2 As Single, Optional Deflection As Integer = 180, Optional Section As String = "ISA20X20X3",
                               Optional SlendernessCheck As Boolean = True, Optional OPCListBox As CheckedListBox = Nothing) As String

        Dim Spec As String = Microsoft.VisualBasic.Left(Section, 3)
        ' The label prefix kept in Spec plays no part in the angle checks.
        Dim LS As DataRow = ImportXML.SectionFetch(Section)
        Dim Z33, Z22 As Single
        Dim MD33, MD22 As Double
        RoofAngle = RoofAngle * PI / 180 'degrees to radians for Cos and Sin
        ' The flush and header logic matches C_I_Design: each trial's checklist is added to the
        ' box when the next trial starts, and the last one after the loop.
        Safe_Checks_Display = New Dictionary(Of String, Boolean)
        Do

            If Not IsNothing(OPCListBox) And Safe_Checks_Display.Count Then
                For Each key In Safe_Checks_Display
                    OPCListBox.Items.Add(key.Key.ToString, key.Value)
                Next
            End If

            Section = LS("LABEL")
            If Not IsNothing(OPCListBox) Then
                OPCListBox.Items.Add("", False)
                OPCListBox.Items.Add("- Trial Section: " & Section & " -", False)
                OPCListBox.SetSelected(OPCListBox.Items.Count - 1, True)
            End If

            Safe_Checks_Design = New Dictionary(Of String, Boolean)
            Safe_Checks_Display = New Dictionary(Of String, Boolean)

            ' D and B are the two leg lengths in mm, with TF and TW as their thicknesses. R33 and
            ' R22 are taken as stored, without the ×10 applied to the other lengths.
            Dim D As Single = LS("D") * 10
            Dim B As Single = LS("B") * 10
            Dim TF As Single = LS("TF") * 10
            Dim TW As Single = LS("TW") * 10
            Dim A As Single = LS("A") * 100
            Dim I33 As Single = LS("I33") * 10000
            Z33 = LS("Z33") * 1000
            Dim AS3 As Single = LS("AS3") * 100
            Dim I22 As Single = LS("I22") * 10000
            Z22 = LS("Z22") * 1000
            Dim AS2 As Single = LS("AS2") * 100
            Dim R33 As Single = LS("R33")
            Dim R22 As Single = LS("R22")
            Dim GM0 As Double = 1.1

            Dim hw As Single = D - 2 * (TF + R33)
            'Determination Of the DEAD and Live Load

            Dim SW As Double = A * 0.000001 * 7850 * 9.8 'per meter Length kN/m3 * m2
            Dim SW33 As Double = SW * Cos(RoofAngle)
            Dim SW22 As Double = SW * Sin(RoofAngle)
            'The Self weight is already in dead load

            Dim SL As Single = SheetL_kNperm2 * 1000 * PurlinSpacing_m 'N/m
            Dim SL33 As Double = SL * Cos(RoofAngle)
            Dim SL22 As Double = SL * Sin(RoofAngle)

            Dim LL As Single = LL_kNperm2 * 1000 * PurlinSpacing_m 'N/m
            Dim LL33 As Double = LL * Cos(RoofAngle) 'LL is Vertical
            Dim LL22 As Double = LL * Sin(RoofAngle)

            '+ve according to the direction in FBD the direction is not along the section normal
            Dim WindL As Single = Pressure_Nperm2 * PurlinSpacing_m

            ' The loads are built as in C_I_Design: full vertical components plus wind on 33, and
            ' sine components with no wind on 22.
            Dim Loads33 As Dictionary(Of String, Single) = LoadCombinations(SW, SL, LL, WindL)
            Dim Loads22 As Dictionary(Of String, Single) = LoadCombinations(SW22, SL22, LL22, 0)


            Dim Udes As Single = Loads33("Strength")

            Dim Udes22 As Single = Loads22("Strength")

            Dim U As Single = Loads33("Service")
            Dim U22 As Single = Loads22("Service")

            ' Same wL²/10 moment as the channel design, but the required modulus below ignores the
            ' minor-axis moment.
            Dim M33 As Single = (Udes * Span_m * Span_m / 10) * 1000
            Dim M22 As Single = (Udes22 * Span_m * Span_m / 10) * 1000

            Dim VDes33 As Single = Udes * Span_m / 2
            Dim VDes22 As Single = Udes22 * Span_m / 2
            ' Plain M33·GM0/fy. Dividing it by 1.15 and testing against unscaled Z33 gives the
            ' same outcome as comparing Zreqd33 with Z33Corroded. The displayed label still shows
            ' the scaled modulus.
            Dim Zreqd33 As Double = (M33 * GM0) / fy_Npermm2
            Dim Zreqd22 As Double = Zreqd33 / 1.15

            Dim Z33Corroded As Double = Z33 * 1.15
            Dim Z22Corroded As Double = Z22 * 1.15
            ' A failing modulus stops this trial at once and advances; at the catalogue end the
            ' loop exits with this entry as the only check.
            If Zreqd22 > Z33 Then
                Safe_Checks_Design.Add("Section Modulus" & "(" & Math.Round(Z33Corroded / 1000, 3) & ")" & " > " & "Required" & "(" & Math.Round(Zreqd22 / 1000, 3) & ")", False)
                Safe_Checks_Display.Add("Section Modulus" & "(" & Math.Round(Z33Corroded / 1000, 3) & ")" & " > " & "Required" & "(" & Math.Round(Zreqd22 / 1000, 3) & ")", False)
                Dim NextSection As DataRow = ImportXML.NextSectionFetch(Section)
                If NextSection("LABEL") = LS("LABEL") Then
                    MsgBox("List of Sections Ended")
                    Exit Do
                Else
                    LS = NextSection
                    Continue Do
                End If
            Else
                Safe_Checks_Design.Add("Section Modulus" & "(" & Math.Round(Z33Corroded / 1000, 3) & ")" & " > " & "Required" & "(" & Math.Round(Zreqd22 / 1000, 3) & ")", True)
                Safe_Checks_Display.Add("Section Modulus" & "(" & Math.Round(Z33Corroded / 1000, 3) & ")" & " > " & "Required" & "(" & Math.Round(Zreqd22 / 1000, 3) & ")", True)
            End If
            ' Both the leg-width and the leg-depth ratios are held to 9.4·ep. A failure is
            ' recorded without moving to another section.
            Dim ep As Double = (250 / fy_Npermm2) ^ 0.5
            If (B / TF) < 9.4 * ep Then
                Safe_Checks_Design.Add("Flange Plastic", True)
            Else
                Safe_Checks_Design.Add("Flange Plastic", False)
            End If

            If B / TF < 9.4 * ep Then
                Safe_Checks_Display.Add("Flange Plastic", True)
            Else
                Safe_Checks_Display.Add("Flange Plastic", False)
            End If
            If D / TW < 9.4 * ep Then
                Safe_Checks_Design.Add("Web Plastic", True)
            Else
                Safe_Checks_Design.Add("Web Plastic", False)
            End If

            If D / TW < 9.4 * ep Then
                Safe_Checks_Display.Add("Web Plastic", True)
            Else
                Safe_Checks_Display.Add("Web Plastic", False)
            End If
            ' The moment capacities use the 1.15-scaled moduli; as in the channel case, the
            ' bending flags depend on capacity exceeding the design moment.
            MD33 = (Z33Corroded * fy_Npermm2) / GM0
            MD22 = (Z22Corroded * fy_Npermm2) / GM0

            If MD33 < 1.2 * Z33 * fy_Npermm2 / GM0 And MD33 > M33 Then
                Safe_Checks_Design.Add("Major Axis Bending", True)
            Else
                Safe_Checks_Design.Add("Major Axis Bending", False)
            End If

            If MD33 < 1.2 * Z33 * fy_Npermm2 / GM0 And MD33 > M33 Then
                Safe_Checks_Display.Add("Major Axis Bending", True)
            Else
                Safe_Checks_Display.Add("Major Axis Bending", False)
            End If

            If MD22 < 1.2 * Z22 * fy_Npermm2 / GM0 And MD22 > M22 Then
                Safe_Checks_Design.Add("Minor Axis Bending", True)
            Else
                Safe_Checks_Design.Add("Minor Axis Bending", False)
            End If

            If MD22 < 1.2 * Z22 * fy_Npermm2 / GM0 And MD22 > M22 Then
                Safe_Checks_Display.Add("Minor Axis Bending", True)
            Else
                Safe_Checks_Display.Add("Minor Axis Bending", False)
            End If
            ' Interaction failure advances the search, matching the other shapes.
            Dim Mint As Double = (M33 / MD33) + (M22 / MD22)
            If Mint <= 1 Then
                Safe_Checks_Design.Add("Moment Interaction " & Math.Round(Mint, 3).ToString & "<1", True)
                Safe_Checks_Display.Add("Moment Interaction " & Math.Round(Mint, 3).ToString & "<1", True)
            Else
                Safe_Checks_Design.Add("Moment Interaction " & Math.Round(Mint, 3).ToString & "<1", False)
                Safe_Checks_Display.Add("Moment Interaction " & Math.Round(Mint, 3).ToString & "<1", False)
                Dim NextSection As DataRow = ImportXML.NextSectionFetch(Section)
                If NextSection("LABEL") = LS("LABEL") Then
                    MsgBox("List of Sections Ended")
                    Exit Do
                Else
                    LS = NextSection
                    Continue Do
                End If
            End If
            'Shear stress check

            Dim Vrd33 As Double = (AS3 * fy_Npermm2) / GM0 / Sqrt(3)
            ' The shear results only record flags; a failing angle is not replaced on shear, and
            ' the failure shows up only in the return value.
            Dim Vrd22 As Double = (AS2 * fy_Npermm2) / GM0 / Sqrt(3)


            If Vrd33 > VDes33 Then

                Safe_Checks_Design.Add("Major Shear", True)
            Else
                Safe_Checks_Design.Add("Major Shear", False)
            End If
            If Vrd33 > VDes33 Then
                Safe_Checks_Display.Add("Major Shear", True)
            Else
                Safe_Checks_Display.Add("Major Shear", False)
            End If

            If Vrd22 > VDes22 Then
                Safe_Checks_Design.Add("Minor Shear", True)
            Else
                Safe_Checks_Design.Add("Minor Shear", False)
            End If
            If Vrd22 > VDes22 Then
                Safe_Checks_Display.Add("Minor Shear", True)
            Else
                Safe_Checks_Display.Add("Minor Shear", False)
            End If
            'Deflection Check
            Dim E As Double = 200000
            ' The deflection limit and formula are the same as in C_I_Design, in mm, using I33 and
            ' I22 for the two axes.
            Dim Dallow33 As Single = Span_m / Deflection * 1000
            Dim Dallow22 As Single = Span_m / Deflection * 1000

            Dim D33 As Double = 5 * (U * Span_m) * ((Span_m * 1000) ^ 3) / 384 / (E) / (I33)
            Dim D22 As Double = 5 * (U22 * Span_m) * ((Span_m * 1000) ^ 3) / 384 / (E) / I22

            ' Passing deflection ends the search with this angle; failing it advances, or stops
            ' when the catalogue repeats the label.
            If D33 < Dallow33 And D22 < Dallow22 Then
                Safe_Checks_Design.Add("Deflection " & "Span/" & Deflection, True)
                Safe_Checks_Display.Add("Deflection " & "Span/" & Deflection, True)
                Exit Do
            Else
                Safe_Checks_Design.Add("Deflection " & "Span/" & Deflection, False)
                Safe_Checks_Display.Add("Deflection " & "Span/" & Deflection, False)
                Dim NextSection As DataRow = ImportXML.NextSectionFetch(Section)
                If NextSection("LABEL") = LS("LABEL") Then
                    MsgBox("List of Sections Ended")
                    Exit Do
                Else
                    LS = NextSection
                End If
            End If
        Loop
        ' The public fields are published from the last trial before the checklist flush and the
        ' return.
        Moment33 = MD33
        Moment22 = MD22
        SectionMod33 = Z33
        SectionMod22 = Z22
        If Not IsNothing(OPCListBox) Then
            For Each key In Safe_Checks_Display
                OPCListBox.Items.Add(key.Key.ToString, key.Value)
            Next
        End If

        ' The result text uses the same rule as the other designs: any False left in
        ' Safe_Checks_Design means no usable section.
        If Safe_Checks_Design.ContainsValue(False) Then
            Return "Unable to Design"
        Else
            Return "Designed Safely  " & Section
        End If
    End Function
    ''' <summary>
    ''' Runs the section search for box sections starting at Section, with the same inputs and
    ''' return text. It logs the working like C_I_Design, but shear failures only record flags
    ''' rather than advancing. Modulus, enforced slenderness, interaction and deflection failures
    ''' move to the next section.
    ''' </summary>
    Public Function Box_Design(ByVal Pressure_Nperm2 As Single, ByVal SheetL_kNperm2 As Single, ByVal LL_kNperm2 As Single, ByVal RoofAngle As Single, ByVal PurlinSpacing_m As Single,
                               ByVal Span_m As Single, ByVal fy_Npermm2 As Single, Optional Deflection As Integer = 180, Optional Section As String = "ISB25X25X2.6",
                               Optional SlendernessCheck As Boolean = True, Optional OPCListBox As CheckedListBox = Nothing) As String

        ' The box row supplies B and HT as outer width and height in place of the I-section's BF
        ' and D.
        Dim BS As DataRow = ImportXML.SectionFetch(Section)
        Dim Z33, Z22 As Single
        Dim Md33, Md22 As Double

        ' The angle is converted once, before the loop, for the same reason as in C_I_Design.
        RoofAngle = RoofAngle * PI / 180 'degrees to radians for Cos and Sin
        Safe_Checks_Display = New Dictionary(Of String, Boolean)
        Do

            If Not IsNothing(OPCListBox) And Safe_Checks_Display.Count Then
                For Each key In Safe_Checks_Display
                    OPCListBox.Items.Add(key.Key.ToString, key.Value)
                Next
            End If

            ' The label is refreshed so NextSectionFetch and the final return text refer to the
            ' row now being tried.
            Section = BS("LABEL")

            If Not IsNothing(OPCListBox) Then
                OPCListBox.Items.Add("", False)
                OPCListBox.Items.Add("- Trial Section: " & Section & " -", False)
                OPCListBox.SetSelected(OPCListBox.Items.Count - 1, True)
            End If
            WriteCalc(" ", True)
            WriteCalc("Trial Section:" & Section, True)

            ' Fresh dictionaries per trial avoid duplicate-key exceptions on the fixed check
            ' labels.
            Safe_Checks_Design = New Dictionary(Of String, Boolean)
            Safe_Checks_Display = New Dictionary(Of String, Boolean)

            Dim B As Single = BS("B") * 10
            Dim HT As Single = BS("HT") * 10
            Dim TF As Single = BS("TF") * 10
            Dim TW As Single = BS("TW") * 10
            Dim A As Single = BS("A") * 100
            Dim I33 As Single = BS("I33") * 10000
            Z33 = BS("Z33") * 1000
            Dim AS3 As Single = BS("AS3") * 100
            Dim I22 As Single = BS("I22") * 10000
            Z22 = BS("Z22") * 1000
            Dim AS2 As Single = BS("AS2") * 100
            Dim R33 As Single = BS("R33") * 10
            Dim R22 As Single = BS("R22") * 10

            Dim GM0 As Double = 1.1

            ' The clear depth HT − 2·TF is computed here and again as hwbyd for the shear buckling
            ' ratio.
            Dim hw As Single = HT - 2 * TF
            'Determination Of the DEAD and Live Load


            Dim SW As Double = A * 0.000001 * 7850 * 9.8 'per meter Length kN/m3 * m2
            Dim SW33 As Double = SW * Cos(RoofAngle)
            Dim SW22 As Double = SW * Sin(RoofAngle)
            WriteCalc("SelfWeight along 33 : " & String.Format("{0} kN/m", Math.Round(SW33 / 1000, 3)), True)
            WriteCalc("SelfWeight along 22 : " & String.Format("{0} kN/m", Math.Round(SW22 / 1000, 3)), True)
            'The Self weight is already in dead load


            Dim SL As Single = SheetL_kNperm2 * 1000 * PurlinSpacing_m 'N/m
            Dim SL33 As Double = SL * Cos(RoofAngle)
            Dim SL22 As Double = SL * Sin(RoofAngle)
            WriteCalc("SheetLoad along 33 : " & String.Format("{0} kN/m", Math.Round(SL33 / 1000, 3)), True)
            WriteCalc("SheetLoad along 22 : " & String.Format("{0} kN/m", Math.Round(SL22 / 1000, 3)), True)


            Dim LL As Single = LL_kNperm2 * 1000 * PurlinSpacing_m 'N/m
            Dim LL33 As Double = LL * Cos(RoofAngle) 'LL is Vertical
            Dim LL22 As Double = LL * Sin(RoofAngle)
            WriteCalc("LiveLoad along 33 : " & String.Format("{0} kN/m", Math.Round(LL33 / 1000, 3)), True)
            WriteCalc("LiveLoad along 22 : " & String.Format("{0} kN/m", Math.Round(LL22 / 1000, 3)), True)


            Dim WindL As Single = Pressure_Nperm2 * PurlinSpacing_m
            WriteCalc("WindLoad along 33 : " & String.Format("{0} kN/m", Math.Round(WindL / 1000, 3)), True)


            ' The load combination inputs follow the same axis split as the other shapes.
            Dim Loads33 As Dictionary(Of String, Single) = LoadCombinations(SW, SL, LL, WindL)
            Dim Loads22 As Dictionary(Of String, Single) = LoadCombinations(SW22, SL22, LL22, 0)

            Dim Udes As Single = Loads33("Strength")
            Dim Udes22 As Single = Loads22("Strength")


            Dim U As Single = Loads33("Service")
            Dim U22 As Single = Loads22("Service")


            WriteCalc("UltimateLoad along 33 : " & String.Format("{0} kN/m", Math.Round(Udes / 1000, 3)), True)
            WriteCalc("UltimateLoad along 22 : " & String.Format("{0} kN/m", Math.Round(Udes22 / 1000, 3)), True)

            WriteCalc("UltimateLoad along 33 : " & String.Format("{0} kN/m", Math.Round(U / 1000, 3)), True)
            WriteCalc("UltimateLoad along 22 : " & String.Format("{0} kN/m", Math.Round(U22 / 1000, 3)), True)


            Dim M33 As Single = Udes * Span_m * Span_m / 10 * 1000
            Dim M22 As Single = Udes22 * Span_m * Span_m / 10 * 1000
            WriteCalc("DesignMoment along 33 : " & String.Format("{0} kN.m", Math.Round(M33 / 1000 / 1000, 3)), True)
            WriteCalc("DesignMoment along 22 : " & String.Format("{0} kN.m", Math.Round(M22 / 1000 / 1000, 3)), True)

            Dim VDes33 As Single = Udes * Span_m / 2
            Dim VDes22 As Single = Udes22 * Span_m / 2


            ' The minor-moment term uses the full height over width, 2.5·HT/B. For HT = 100 and B
            ' = 50, each N·mm of M22 adds five times as much required modulus as the same M33.
            Dim Zreqd33 As Double = (M33 * GM0) / fy_Npermm2 + (M22 * GM0 * 2.5 * HT / B) / fy_Npermm2 'NOTE over here Z33 = WPL33 and Z22=WPL22
            WriteCalc("Major Section Modulus Required : " & String.Format("{0} cm3", Math.Round(Zreqd33 / 1000, 3)), True)
            Dim Z33Corroded As Double = Z33 * 1.15
            Dim Z22Corroded As Double = Z22 * 1.15
            If Zreqd33 > Z33Corroded Then
                Safe_Checks_Design.Add(String.Format("Section Modulus({0}) > Required({1})", Math.Round(Z33Corroded / 1000, 3), Math.Round(Zreqd33 / 1000, 3)), False)
                Safe_Checks_Display.Add(String.Format("Section Modulus({0}) > Required({1})", Math.Round(Z33Corroded / 1000, 3), Math.Round(Zreqd33 / 1000, 3)), False)
                WriteCalc(String.Format("Section Modulus({0}) > Required({1})", Math.Round(Z33Corroded / 1000, 3), Math.Round(Zreqd33 / 1000, 3)), True)
                Dim NextSection As DataRow = ImportXML.NextSectionFetch(Section)
                If NextSection("LABEL") = BS("LABEL") Then
                    MsgBox("List of Sections Ended")
                    WriteCalc("No More Sections Left", True)
                    Exit Do
                Else
                    BS = NextSection
                    Continue Do
                End If
            Else
                Safe_Checks_Design.Add(String.Format("Section Modulus({0}) > Required({1})", Math.Round(Z33Corroded / 1000, 3), Math.Round(Zreqd33 / 1000, 3)), True)
                Safe_Checks_Display.Add(String.Format("Section Modulus({0}) > Required({1})", Math.Round(Z33Corroded / 1000, 3), Math.Round(Zreqd33 / 1000, 3)), True)
                WriteCalc(String.Format("Section Modulus({0}) > Required({1})", Math.Round(Z33Corroded / 1000, 3), Math.Round(Zreqd33 / 1000, 3)), True)
            End If

            ' The box flange limit is looser than the I-section's: 29.3·ep against b/tf with the
            ' full width B. At fy = 250, a 50 mm wall over 2.6 mm gives 19.2, which passes.
            Dim ep As Double = (250 / fy_Npermm2) ^ 0.5


            'TABLE 2- FOR the Compression Flanges
            If B / TF < 29.3 * ep Then
                Safe_Checks_Design.Add("Flange Plastic", True)
            Else
                Safe_Checks_Design.Add("Flange Plastic", False)
            End If

            If B / TF < 29.3 * ep Then
                Safe_Checks_Display.Add("Flange Plastic", True)
            Else
                Safe_Checks_Display.Add("Flange Plastic", False)
            End If
            WriteCalc("Table 2 Flange Plastic Check - b/tf < 29.3 - Satisfied", True)

            'FOR TABLE 2 Web Plastic
            If HT / TW < 42 * ep Then
                ' The web ratio uses the full height HT over TW against 42·ep; a failure is
                ' recorded without advancing.
                Safe_Checks_Design.Add("Web Plastic", True)
            Else
                Safe_Checks_Design.Add("Web Plastic", False)
            End If

            If HT / TW < 42 * ep Then
                Safe_Checks_Display.Add("Web Plastic", True)
            Else
                Safe_Checks_Display.Add("Web Plastic", False)
            End If

            WriteCalc("Table 2 Web Plastic Check - d/tw < 42 - Satisfied", True)

            ' The slenderness rules match C_I_Design: failures always reach the checklist and
            ' block the design only when SlendernessCheck is True.
            If Span_m * 1000 / R33 < 250 Then
                Safe_Checks_Design.Add("Slenderness Check 33", True)
                Safe_Checks_Display.Add("Slenderness Check 33", True)
                WriteCalc("Table 3 Slenderness Check 33 Direction" & "-" & " " & Span_m * 1000 & " / " & R33 & " = " & Math.Round(Span_m * 1000 / R33, 3) & " " & "<  250 - Satisfied", True)
            Else
                Safe_Checks_Display.Add("Slenderness Check 33", False)
                WriteCalc("Table 3 Slenderness Check 33 Direction" & "-" & " " & Span_m * 1000 & " / " & R33 & " = " & Math.Round(Span_m * 1000 / R33, 3) & " " & ">  250 - Not Satisfied", True)
                If SlendernessCheck Then

                    Safe_Checks_Design.Add("Slenderness Check 33", False)
                    Dim NextSection As DataRow = ImportXML.NextSectionFetch(Section)
                    If NextSection("LABEL") = BS("LABEL") Then
                        MsgBox("List of Sections Ended")
                        WriteCalc("No More Sections Left", True)
                        Exit Do
                    Else
                        BS = NextSection
                        Continue Do
                    End If
                End If
            End If
            'TABLE 3
            If Span_m * 1000 / R22 < 250 Then
                Safe_Checks_Design.Add("Slenderness Check 22", True)
                Safe_Checks_Display.Add("Slenderness Check 22", True)
                WriteCalc("Table 3 Slenderness Check 22 Direction" & "-" & " " & Span_m * 1000 & " / " & R22 & " = " & Math.Round(Span_m * 1000 / R22, 3) & " " & "<  250 - Satisfied", True)
            Else
                Safe_Checks_Display.Add("Slenderness Check 22", False)
                WriteCalc("Table 3 Slenderness Check 22 Direction" & "-" & " " & Span_m * 1000 & " / " & R22 & " = " & Math.Round(Span_m * 1000 / R22, 3) & " " & ">  250 - Not Satisfied", True)

                If SlendernessCheck Then
                    Safe_Checks_Design.Add("Slenderness Check 22", False)
                    Dim NextSection As DataRow = ImportXML.NextSectionFetch(Section)
                    If NextSection("LABEL") = BS("LABEL") Then
                        MsgBox("List of Sections Ended")
                        WriteCalc("No More Sections Left", True)
                        Exit Do
                    Else
                        BS = NextSection
                        Continue Do
                    End If
                End If
            End If

            ' Shear buckling is recorded for the result only; the log line below is written either
            ' way.
            Dim hwbyd = HT - 2 * TF
            'I guess the shear buckling designs conservative  in the classification of the Tables of failures
            If hwbyd / TW < 67 * ep Then
                Safe_Checks_Design.Add("Shear Buckling", True)

            Else
                Safe_Checks_Design.Add("Shear Buckling", False)
            End If

            If hwbyd / TW < 67 * ep Then
                Safe_Checks_Display.Add("Shear Buckling", True)
            Else
                Safe_Checks_Display.Add("Shear Buckling", False)

            End If
            WriteCalc("Shear Buckling Check - d/tw < 67 * eps - Satisfied", True)


            ' The bending capacities come from the 1.15-scaled moduli, and only the comparison
            ' with M33 and M22 can fail for positive inputs.
            Md33 = (Z33Corroded * fy_Npermm2) / GM0
            Md22 = (Z22Corroded * fy_Npermm2) / GM0

            If Md33 < 1.2 * Z33 * fy_Npermm2 / GM0 And Md33 > M33 Then
                Safe_Checks_Design.Add("Major Axis Bending", True)
            Else
                Safe_Checks_Design.Add("Major Axis Bending", False)
            End If

            If Md33 < 1.2 * Z33 * fy_Npermm2 / GM0 And Md33 > M33 Then
                Safe_Checks_Display.Add("Major Axis Bending", True)
            Else
                Safe_Checks_Display.Add("Major Axis Bending", False)
            End If

            If Md22 < 1.2 * Z22 * fy_Npermm2 / GM0 And Md22 > M22 Then
                Safe_Checks_Design.Add("Minor Axis Bending", True)
            Else
                Safe_Checks_Design.Add("Minor Axis Bending", False)
            End If

            If Md22 < 1.2 * Z22 * fy_Npermm2 / GM0 And Md22 > M22 Then
                Safe_Checks_Display.Add("Minor Axis Bending", True)
            Else
                Safe_Checks_Display.Add("Minor Axis Bending", False)
            End If


            ' The interaction sum follows the channel formula; a ratio above 1 advances to the
            ' next box.
            Dim Mint As Double = M33 / Md33 + M22 / Md22
            If Mint <= 1 Then
                Safe_Checks_Design.Add("Moment Interaction " & Math.Round(Mint, 3).ToString & "<1", True)
                Safe_Checks_Display.Add("Moment Interaction " & Math.Round(Mint, 3).ToString & "<1", True)
                WriteCalc("Moment Interaction" & "(" & Math.Round(Mint, 3) & ")" & " < 1", True)
            Else
                Safe_Checks_Design.Add("Moment Interaction " & Math.Round(Mint, 3).ToString & "<1", False)
                Safe_Checks_Display.Add("Moment Interaction " & Math.Round(Mint, 3).ToString & "<1", False)
                WriteCalc("Moment Interaction" & "(" & Math.Round(Mint, 3) & ")" & " > 1", True)
                Dim NextSection As DataRow = ImportXML.NextSectionFetch(Section)
                If NextSection("LABEL") = BS("LABEL") Then
                    MsgBox("List of Sections Ended")
                    WriteCalc("No More Sections Left", True)
                    Exit Do
                Else
                    BS = NextSection
                    Continue Do
                End If
            End If
            'Shear stress check

            Dim VD33 As Double = AS3 * fy_Npermm2 / GM0 / Sqrt(3)
            ' In this routine both shear branches fall through to the deflection check, so a box
            ' can still be accepted with a False shear flag and the call returns "Unable to
            ' Design".
            Dim VD22 As Double = AS2 * fy_Npermm2 / GM0 / Sqrt(3)


            If VD33 > VDes33 Then
                Safe_Checks_Design.Add("Major Shear", True)
                Safe_Checks_Display.Add("Major Shear", True)
                WriteCalc("Major Shear Check" & " " & "Shear Strength" & "(" & Math.Round(VD33 / 1000, 3) & " kN)" & " > " & "Design Shear" & " " & "(" & Math.Round(VDes33 / 1000, 3) & " kN)", True)
            Else
                Safe_Checks_Design.Add("Major Shear", False)
                Safe_Checks_Display.Add("Major Shear", False)
                WriteCalc("Major Shear Check" & " " & "Shear Strength" & "(" & Math.Round(VD33 / 1000, 3) & " kN)" & " < " & "Design Shear" & " " & "(" & Math.Round(VDes33 / 1000, 3) & " kN)", True)
            End If

            If VD22 > VDes22 Then
                Safe_Checks_Design.Add("Minor Shear", True)
                Safe_Checks_Display.Add("Minor Shear", True)
                WriteCalc("Minor Shear Check" & " " & "Shear Strength" & "(" & Math.Round(VD22 / 1000, 3) & " kN)" & " > " & "Design Shear" & " " & "(" & Math.Round(VDes22 / 1000, 3) & " kN)", True)
            Else
                Safe_Checks_Design.Add("Minor Shear", False)
                Safe_Checks_Display.Add("Minor Shear", False)
                WriteCalc("Minor Shear Check" & " " & "Shear Strength" & "(" & Math.Round(VD22 / 1000, 3) & " kN)" & " < " & "Design Shear" & " " & "(" & Math.Round(VDes22 / 1000, 3) & " kN)", True)
            End If

            'Deflection Check
            Dim E As Double = 200000
            ' Same span/Deflection limit in mm for both axes.
            Dim Dallow33 As Single = Span_m / Deflection * 1000
            Dim Dallow22 As Single = Span_m / Deflection * 1000

            Dim D33 As Double = 5 * (U * Span_m) * ((Span_m * 1000) ^ 3) / 384 / (E) / (I33)
            Dim D22 As Double = 5 * (U22 * Span_m) * ((Span_m * 1000) ^ 3) / 384 / (E) / I22


            ' Acceptance requires both axes to pass deflection, with each axis's deflection based
            ' on its own inertia.
            If D33 < Dallow33 And D22 < Dallow22 Then
                Safe_Checks_Design.Add("Deflection Span/" & Deflection, True)
                Safe_Checks_Display.Add("Deflection Span/" & Deflection, True)
                WriteCalc("Allowable Deflection " & "Span/" & Deflection & " mm" & " = " & Math.Round(Dallow33, 3) & " < " & "Actual Deflection " & "(" & Math.Round(D33, 3) & " mm)", True)
                Exit Do
            Else
                Safe_Checks_Design.Add("Deflection Span/" & Deflection, False)
                Safe_Checks_Display.Add("Deflection Span/" & Deflection, False)

                WriteCalc("Allowable Deflection " & "Span/" & Deflection & " mm" & " = " & Math.Round(Dallow33, 3) & " > " & "Actual Deflection " & "(" & Math.Round(D33, 3) & " mm)", True)
                Dim NextSection As DataRow = ImportXML.NextSectionFetch(Section)
                If NextSection("LABEL") = BS("LABEL") Then
                    MsgBox("List of Sections Ended")
                    WriteCalc("No More Sections Left", True)
                    Exit Do
                Else
                    BS = NextSection
                End If
            End If
        Loop

        ' The values are published from the final trial before the checklist is written and the
        ' result is returned.
        Moment33 = Md33
        Moment22 = Md22
        SectionMod33 = Z33
        SectionMod22 = Z22


        If Not IsNothing(OPCListBox) Then
            For Each key In Safe_Checks_Display
                OPCListBox.Items.Add(key.Key.ToString, key.Value)
            Next
        End If

        ' The outcome text is decided by any False left from the last trial.
        If Safe_Checks_Design.ContainsValue(False) Then
            Return "Unable to Design"
        Else
            Return "Designed Safely  " & Section
        End If


    End Function

    ''' <summary>
    ''' Runs the section search for circular pipes starting at Section. The pipe row provides one
    ''' modulus, one inertia, one radius of gyration and one shear area, and each is reused for both
    ''' axes. Loads still differ per axis, so the 22 checks compare the same resistance with the
    ''' minor-axis loads. There is no 22 slenderness check; modulus, enforced slenderness,
    ''' interaction and deflection failures advance.
    ''' </summary>
    Public Function Pipe_Design(ByVal Pressure_Nperm2 As Single, ByVal SheetL_kNperm2 As Single, ByVal LL_kNperm2 As Single, ByVal RoofAngle As Single, ByVal PurlinSpacing_m As Single,
                               ByVal Span_m As Single, ByVal fy_Npermm2 As Single, Optional Deflection As Integer = 180, Optional Section As String = "ISNB15L",
                               Optional SlendernessCheck As Boolean = True, Optional OPCListBox As CheckedListBox = Nothing) As String


        Dim PS As DataRow = ImportXML.SectionFetch(Section)
        ' Only Z33 exists here, so SectionMod22 is later published from Z33 as well.
        Dim Z33 As Single
        Dim Md33, Md22 As Double


        RoofAngle = RoofAngle * PI / 180 'degrees to radians for Cos and Sin
        Safe_Checks_Display = New Dictionary(Of String, Boolean)
        Do

            If Not IsNothing(OPCListBox) And Safe_Checks_Display.Count Then
                For Each key In Safe_Checks_Display
                    OPCListBox.Items.Add(key.Key.ToString, key.Value)
                Next
            End If

            ' The label is tracked per trial for NextSectionFetch and the return text.
            Section = PS("LABEL")
            If Not IsNothing(OPCListBox) Then
                OPCListBox.Items.Add("", False)
                OPCListBox.Items.Add("- Trial Section: " & Section & " -", False)
                OPCListBox.SetSelected(OPCListBox.Items.Count - 1, True)
            End If
            WriteCalc(" ", True)
            WriteCalc("Trial Section:" & Section, True)

            Safe_Checks_Design = New Dictionary(Of String, Boolean)
            Safe_Checks_Display = New Dictionary(Of String, Boolean)


            ' OD and TDES are the outer diameter and wall thickness in mm; A, I33, Z33, AS2 and
            ' R33 are scaled to mm units as in the other shapes.
            Dim OD As Single = PS("OD") * 10
            Dim Tdes As Single = PS("TDES") * 10
            Dim A As Single = PS("A") * 100
            Dim I33 As Single = PS("I33") * 10000
            Z33 = PS("Z33") * 1000
            Dim AS2 As Single = PS("AS2") * 100
            Dim R33 As Single = PS("R33") * 10

            Dim GM0 As Double = 1.1
            'Determination Of the DEAD and Live Load


            Dim SW As Double = A * 0.000001 * 7850 * 9.8 'per meter Length kN/m3 * m2
            Dim SW33 As Double = SW * Cos(RoofAngle)
            Dim SW22 As Double = SW * Sin(RoofAngle)
            WriteCalc("SelfWeight along 33 : " & String.Format("{0} kN/m", Math.Round(SW33 / 1000, 3)), True)
            WriteCalc("SelfWeight along 22 : " & String.Format("{0} kN/m", Math.Round(SW22 / 1000, 3)), True)
            'The Self weight is already In dead LOad


            Dim SL As Single = SheetL_kNperm2 * 1000 * PurlinSpacing_m 'N/m
            Dim SL33 As Double = SL * Cos(RoofAngle)
            Dim SL22 As Double = SL * Sin(RoofAngle)
            WriteCalc("SheetLoad along 33 : " & String.Format("{0} kN/m", Math.Round(SL33 / 1000, 3)), True)
            WriteCalc("SheetLoad along 22 : " & String.Format("{0} kN/m", Math.Round(SL22 / 1000, 3)), True)


            Dim LL As Single = LL_kNperm2 * 1000 * PurlinSpacing_m 'N/m
            Dim LL33 As Double = LL * Cos(RoofAngle) 'LL is Vertical
            Dim LL22 As Double = LL * Sin(RoofAngle)
            WriteCalc("LiveLoad along 33 : " & String.Format("{0} kN/m", Math.Round(LL33 / 1000, 3)), True)
            WriteCalc("LiveLoad along 22 : " & String.Format("{0} kN/m", Math.Round(LL22 / 1000, 3)), True)


            '+ve according to the direction in FBD the direction is not along the section normal
            Dim WindL As Single = Pressure_Nperm2 * PurlinSpacing_m
            WriteCalc("WindLoad along 33 : " & String.Format("{0} kN/m", Math.Round(WindL / 1000, 3)), True)


            ' The axis load split and combination match the other shapes, so the 22 demand still
            ' comes from the sine components of the vertical loads.
            Dim Loads33 As Dictionary(Of String, Single) = LoadCombinations(SW, SL, LL, WindL)
            Dim Loads22 As Dictionary(Of String, Single) = LoadCombinations(SW22, SL22, LL22, 0)

            Dim Udes As Single = Loads33("Strength")
            Dim Udes22 As Single = Loads22("Strength")


            Dim U As Single = Loads33("Service")
            Dim U22 As Single = Loads22("Service")


            WriteCalc("UltimateLoad along 33 : " & String.Format("{0} kN/m", Math.Round(Udes / 1000, 3)), True)
            WriteCalc("UltimateLoad along 22 : " & String.Format("{0} kN/m", Math.Round(Udes22 / 1000, 3)), True)

            WriteCalc("UltimateLoad along 33 : " & String.Format("{0} kN/m", Math.Round(U / 1000, 3)), True)
            WriteCalc("UltimateLoad along 22 : " & String.Format("{0} kN/m", Math.Round(U22 / 1000, 3)), True)


            ' Moments use wL²/10 in N·mm, as in the other routines.
            Dim M33 As Single = (Udes * Span_m * Span_m / 10) * 1000
            Dim M22 As Single = (Udes22 * Span_m * Span_m / 10) * 1000


            WriteCalc("DesignMoment along 33 : " & String.Format("{0} kN.m", Math.Round(M33 / 1000 / 1000, 3)), True)
            WriteCalc("DesignMoment along 22 : " & String.Format("{0} kN.m", Math.Round(M22 / 1000 / 1000, 3)), True)

            Dim VDes33 As Single = Udes * Span_m / 2
            Dim VDes22 As Single = Udes22 * Span_m / 2

            ' The required modulus has no minor-axis term for the pipe; M22 is checked only
            ' through the capacities and the interaction sum below.
            Dim Zreqd33 As Double = (M33 * GM0) / fy_Npermm2
            WriteCalc("Major Section Modulus Required : " & String.Format("{0} cm3", Math.Round(Zreqd33 / 1000, 3)), True)
            Dim Z33Corroded As Double = Z33 * 1.15
            ' A modulus failure advances immediately, and at the catalogue end the loop exits.
            If Zreqd33 > Z33Corroded Then
                Safe_Checks_Design.Add(String.Format("Section Modulus({0}) > Required({1})", Math.Round(Z33Corroded / 1000, 3), Math.Round(Zreqd33 / 1000, 3)), False)
                Safe_Checks_Display.Add(String.Format("Section Modulus({0}) > Required({1})", Math.Round(Z33Corroded / 1000, 3), Math.Round(Zreqd33 / 1000, 3)), False)
                WriteCalc(String.Format("Section Modulus({0}) > Required({1})", Math.Round(Z33Corroded / 1000, 3), Math.Round(Zreqd33 / 1000, 3)), True)
                Dim NextSection As DataRow = ImportXML.NextSectionFetch(Section)
                If NextSection("LABEL") = PS("LABEL") Then
                    MsgBox("List of Sections Ended")
                    WriteCalc("No More Sections Left", True)
                    Exit Do
                Else
                    PS = NextSection
                    Continue Do
                End If
            Else
                Safe_Checks_Design.Add(String.Format("Section Modulus({0}) > Required({1})", Math.Round(Z33Corroded / 1000, 3), Math.Round(Zreqd33 / 1000, 3)), True)
                Safe_Checks_Display.Add(String.Format("Section Modulus({0}) > Required({1})", Math.Round(Z33Corroded / 1000, 3), Math.Round(Zreqd33 / 1000, 3)), True)
                WriteCalc(String.Format("Section Modulus({0}) > Required({1})", Math.Round(Z33Corroded / 1000, 3), Math.Round(Zreqd33 / 1000, 3)), True)
            End If
            Dim eP As Double = (250 / fy_Npermm2) ^ 0.5
            ' The limit scales with ep squared. At fy = 250 a diameter-to-thickness ratio must
            ' stay under 42; at fy = 350 the limit drops to about 30.
            If (OD / Tdes) < 42 * eP * eP Then
                Safe_Checks_Design.Add("Section Plastic", True)
            Else
                Safe_Checks_Design.Add("Section Plastic", False)
            End If

            If (OD / Tdes) < 42 * eP * eP Then
                Safe_Checks_Display.Add("Section Plastic", True)
            Else
                Safe_Checks_Display.Add("Section Plastic", False)
            End If
            WriteCalc("Table 2 Section Plastic Check - D/t < 42 * eps * eps - Satisfied", True)

            ' A single radius is checked for the span-to-radius limit of 250, subject to
            ' SlendernessCheck as in the other shapes.
            If Span_m * 1000 / R33 < 250 Then
                Safe_Checks_Design.Add("Slenderness Check 33", True)
                Safe_Checks_Display.Add("Slenderness Check 33", True)
                WriteCalc("Table 3 Slenderness Check 33 Direction" & "-" & " " & Span_m * 1000 & " / " & R33 & " = " & Math.Round(Span_m * 1000 / R33, 3) & " " & "<  250 - Satisfied", True)
            Else
                Safe_Checks_Display.Add("Slenderness Check 33", False)
                WriteCalc("Table 3 Slenderness Check 33 Direction" & "-" & " " & Span_m * 1000 & " / " & R33 & " = " & Math.Round(Span_m * 1000 / R33, 3) & " " & ">  250 - Not Satisfied", True)
                If SlendernessCheck Then

                    Safe_Checks_Design.Add("Slenderness Check 33", False)
                    Dim NextSection As DataRow = ImportXML.NextSectionFetch(Section)
                    If NextSection("LABEL") = PS("LABEL") Then
                        MsgBox("List of Sections Ended")
                        WriteCalc("No More Sections Left", True)
                        Exit Do
                    Else
                        PS = NextSection
                        Continue Do
                    End If
                End If
            End If
            ' Both capacities come from the same scaled Z33, so Md22 equals Md33.
            Md33 = (Z33Corroded * fy_Npermm2) / GM0
            Md22 = (Z33Corroded * fy_Npermm2) / GM0

            If Md33 < 1.2 * Z33 * fy_Npermm2 / GM0 And Md33 > M33 Then
                Safe_Checks_Design.Add("Major Axis Bending", True)
            Else
                Safe_Checks_Design.Add("Major Axis Bending", False)
            End If

            If Md33 < 1.2 * Z33 * fy_Npermm2 / GM0 And Md33 > M33 Then
                Safe_Checks_Display.Add("Major Axis Bending", True)
            Else
                Safe_Checks_Display.Add("Major Axis Bending", False)
            End If

            If Md22 < 1.2 * Z33 * fy_Npermm2 / GM0 And Md22 > M22 Then
                Safe_Checks_Design.Add("Minor Axis Bending", True)
            Else
                Safe_Checks_Design.Add("Minor Axis Bending", False)
            End If

            If Md22 < 1.2 * Z33 * fy_Npermm2 / GM0 And Md22 > M22 Then
                Safe_Checks_Display.Add("Minor Axis Bending", True)
            Else
                Safe_Checks_Display.Add("Minor Axis Bending", False)
            End If


            ' Because Md22 equals Md33, the interaction reduces to (M33 + M22)/Md33. For example,
            ' (4e6 + 1e6)/1e7 = 0.5.
            Dim Mint As Double = M33 / Md33 + M22 / Md22
            If Mint <= 1 Then
                Safe_Checks_Design.Add("Moment Interaction " & Math.Round(Mint, 3).ToString & "<1", True)
                Safe_Checks_Display.Add("Moment Interaction " & Math.Round(Mint, 3).ToString & "<1", True)
                WriteCalc("Moment Interaction" & "(" & Math.Round(Mint, 3) & ")" & " < 1", True)
            Else
                Safe_Checks_Design.Add("Moment Interaction " & Math.Round(Mint, 3).ToString & "<1", False)
                Safe_Checks_Display.Add("Moment Interaction " & Math.Round(Mint, 3).ToString & "<1", False)
                WriteCalc("Moment Interaction" & "(" & Math.Round(Mint, 3) & ")" & " > 1", True)
                Dim NextSection As DataRow = ImportXML.NextSectionFetch(Section)
                If NextSection("LABEL") = PS("LABEL") Then
                    MsgBox("List of Sections Ended")
                    WriteCalc("No More Sections Left", True)
                    Exit Do
                Else
                    PS = NextSection
                    Continue Do
                End If
            End If

            ' One shear area gives identical capacities for both axes. A shear failure only
            ' records False and does not advance.
            Dim VD33 As Double = AS2 * fy_Npermm2 / GM0 / Sqrt(3)
            Dim VD22 As Double = AS2 * fy_Npermm2 / GM0 / Sqrt(3)

            If VD33 > VDes33 Then
                Safe_Checks_Design.Add("Major Shear", True)
                Safe_Checks_Display.Add("Major Shear", True)
                WriteCalc("Major Shear Check" & " " & "Shear Strength" & "(" & Math.Round(VD33 / 1000, 3) & " kN)" & " > " & "Design Shear" & " " & "(" & Math.Round(VDes33 / 1000, 3) & " kN)", True)
            Else
                Safe_Checks_Design.Add("Major Shear", False)
                Safe_Checks_Display.Add("Major Shear", False)
                WriteCalc("Major Shear Check" & " " & "Shear Strength" & "(" & Math.Round(VD33 / 1000, 3) & " kN)" & " < " & "Design Shear" & " " & "(" & Math.Round(VDes33 / 1000, 3) & " kN)", True)
            End If

            If VD22 > VDes22 Then
                Safe_Checks_Design.Add("Minor Shear", True)
                Safe_Checks_Display.Add("Minor Shear", True)
                WriteCalc("Minor Shear Check" & " " & "Shear Strength" & "(" & Math.Round(VD22 / 1000, 3) & " kN)" & " > " & "Design Shear" & " " & "(" & Math.Round(VDes22 / 1000, 3) & " kN)", True)
            Else
                Safe_Checks_Design.Add("Minor Shear", False)
                Safe_Checks_Display.Add("Minor Shear", False)
                WriteCalc("Minor Shear Check" & " " & "Shear Strength" & "(" & Math.Round(VD22 / 1000, 3) & " kN)" & " < " & "Design Shear" & " " & "(" & Math.Round(VDes22 / 1000, 3) & " kN)", True)
            End If

            'Deflection Check
            Dim E As Double = 200000
            ' The allowable deflection is span/Deflection in mm, the same for both axes.
            Dim Dallow33 As Single = Span_m / Deflection * 1000
            Dim Dallow22 As Single = Span_m / Deflection * 1000

            Dim D33 As Double = 5 * (U * Span_m) * ((Span_m * 1000) ^ 3) / 384 / (E) / (I33)
            ' The minor-axis deflection also divides by I33, since the pipe row supplies one
            ' inertia.
            Dim D22 As Double = 5 * (U22 * Span_m) * ((Span_m * 1000) ^ 3) / 384 / (E) / (I33)


            ' Acceptance on deflection ends the search, carrying along any non-advancing False
            ' flags from this trial.
            If D33 < Dallow33 And D22 < Dallow22 Then
                Safe_Checks_Design.Add("Deflection Span/" & Deflection, True)
                Safe_Checks_Display.Add("Deflection Span/" & Deflection, True)
                WriteCalc("Allowable Deflection " & "Span/" & Deflection & " mm" & " = " & Math.Round(Dallow33, 3) & " < " & "Actual Deflection " & "(" & Math.Round(D33, 3) & " mm)", True)
                Exit Do
            Else
                Safe_Checks_Design.Add("Deflection Span/" & Deflection, False)
                Safe_Checks_Display.Add("Deflection Span/" & Deflection, False)

                WriteCalc("Allowable Deflection " & "Span/" & Deflection & " mm" & " = " & Math.Round(Dallow33, 3) & " > " & "Actual Deflection " & "(" & Math.Round(D33, 3) & " mm)", True)
                Dim NextSection As DataRow = ImportXML.NextSectionFetch(Section)
                If NextSection("LABEL") = PS("LABEL") Then
                    MsgBox("List of Sections Ended")
                    WriteCalc("No More Sections Left", True)
                    Exit Do
                Else
                    PS = NextSection
                End If
            End If
        Loop

        ' The pipe publishes the same modulus for both axes.
        Moment33 = Md33
        Moment22 = Md22
        SectionMod33 = Z33
        SectionMod22 = Z33

        If Not IsNothing(OPCListBox) Then
            For Each key In Safe_Checks_Display
                OPCListBox.Items.Add(key.Key.ToString, key.Value)
            Next
        End If


        ' The return rule is the same as for the other shapes.
        If Safe_Checks_Design.ContainsValue(False) Then
            Return "Unable to Design"
        Else

            Return "Designed Safely  " & Section
        End If
    End Function

    ''' <summary>
    ''' Returns a roof live load that starts at 0.75 and drops by 0.02 per ten units of RAngle,
    ''' floored at 0.4. CInt rounds half to even, so 25 gives 2.5, rounded to 2, giving 0.71, and
    ''' 200 gives 20, which falls to 0.35 and returns the 0.4 floor.
    ''' </summary>
    Function CalcRoofLL(ByVal RAngle As Single)
        Const Live10plus As Double = 0.75
        Const Live20plus As Double = 0.4

        ' The return type is undeclared, so callers receive an Object holding a Double.
        Return Math.Max(Live10plus - (0.02 * CInt(RAngle / 10)), Live20plus)
    End Function
    'SUBROUTINE rEQUIRED tO CALCULATE THE LOAD COMBINATIONS
    Public Function LoadCombinations(ByVal DL As Single, ByVal SDL As Single,
        ByVal LLPlan As Single,
        ByVal WindL As Single) As Dictionary(Of String, Single)

        ' Builds the three factored and three service combinations from line loads in one axis and
        ' keeps the largest of each. For DL = 200, SDL = 100, LL = 750 and wind = −1000, Strength
        ' is max(1575, 660, −1200) = 1575 and Service is max(1050, 100, −700) = 1050.
        Const DLF As Single = 1.0

        ' Inputs are signed, so a negative wind lowers U2 and U3. The max then falls back to the
        ' gravity case instead of picking the largest magnitude.
        Dim Strength_U1 As Double = (1.5 * (DL + SDL + LLPlan))
        Dim Strength_U2 As Double = (1.2 * (DL + SDL + LLPlan)) + (0.6 * WindL)
        Dim Strength_U3 As Double = (1.5 * (DL + WindL))


        Dim Service_U1 As Single = DL + SDL + LLPlan
        ' DLF is 1.0, so this is the dead and sheet load plus 0.8 of live and wind together.
        Dim Service_U2 As Double = (DLF * (DL + SDL)) + (0.8 * (LLPlan + WindL))
        Dim Service_U3 As Single = DL + SDL + WindL


        LoadCombinations = New Dictionary(Of String, Single)
        ' Math.Max works on Double here, and the value is narrowed to Single when stored. Callers
        ' read the results by the keys "Strength" and "Service".
        LoadCombinations.Add("Strength", Math.Max(Math.Max(Strength_U1, Strength_U2), Strength_U3))
        LoadCombinations.Add("Service", Math.Max(Math.Max(Service_U1, Service_U2), Service_U3))


        Return LoadCombinations
    End Function
    ''' <summary>
    ''' Copies roof angle, maximum coefficient and pressure into the purlin form's input boxes. It
    ''' writes to the form's default instance, so the form must be the one on screen for the values
    ''' to show.
    ''' </summary>
    Public Sub Import_Wind(RAngle As Single, MaxCp As Single, Pressure As Single)
        PurlinDesignForm.RoofSlope.Text = RAngle
        PurlinDesignForm.TextBox1.Text = MaxCp
        PurlinDesignForm.TextBox2.Text = Pressure
    End Sub

    ''' <summary>
    ''' Appends to the form's calculation text; NL adds a line break after the text. The design
    ''' routines pass True for every line, so each log entry ends its own line.
    ''' </summary>
    Public Sub WriteCalc(Text As String, Optional NL As Boolean = False)
        ' Rebuilding the whole Text on each append makes long logs slower to grow, but preserves
        ' everything already written.
        PurlinDesignForm.Calculations.Text += Text
        If NL Then
            PurlinDesignForm.Calculations.Text += vbNewLine
        End If
    End Sub

    ''' <summary>
    ''' Empties the calculation text. The design routines never call it, so logs from repeated runs
    ''' accumulate until this is called.
    ''' </summary>
    Public Sub ClearCalc()
        PurlinDesignForm.Calculations.Text = ""
    End Sub

End Module
