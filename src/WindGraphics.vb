''' <summary>
''' Draws three wind-direction diagrams, one for each of the shared Graphics1, Graphics2 and
''' Graphics3 surfaces, which must be assigned before the matching Sub is called. Each Sub clears
''' its surface, draws a fixed building outline with no transform, then rotates the drawing by Angle
''' degrees about (75,80) and draws an arrow and a label there. All three share pen1 and font1.
''' </summary>
Module WindGraphics
    Public pen1 As New Pen(Color.Black, 1)
    Public font1 As New Font("Arial", 10)

    Public Graphics1 As System.Drawing.Graphics
    Public Graphics2 As System.Drawing.Graphics
    Public Graphics3 As System.Drawing.Graphics

    Public Sub RectWallGraphics(Angle As Single)

        Graphics1.Clear(SystemColors.Control)
        ' Clears the rotation left by the previous call, so the outline is drawn unrotated.
        Graphics1.ResetTransform()

        Graphics1.DrawRectangle(pen1, 140, 10, 75, 150)

        Dim m As New System.Drawing.Drawing2D.Matrix
        Dim p As New PointF(75, 80)
        ' Angle 90 maps the arrow tail (0,80) to (75,5), above the tip, so the arrow points down.
        m.RotateAt(Angle, p)
        Graphics1.Transform = m
        ' The surface keeps its own copy of the matrix.
        m.Dispose()

        ' The shaft ends at the pivot (75,80), so the tip stays fixed for any Angle.
        Graphics1.DrawLine(pen1, 0, 80, 75, 80)
        Graphics1.DrawLine(pen1, 40, 70, 75, 80)
        Graphics1.DrawLine(pen1, 40, 90, 75, 80)


        ' The label is drawn under the same transform, so it turns with the arrow.
        Graphics1.DrawString($"Wind {Angle}°", font1, pen1.Brush, 0, 55)


    End Sub

    Public Sub PitchedGraphics(Angle As Single)

        Graphics2.Clear(SystemColors.Control)
        Graphics2.ResetTransform()

        Graphics2.DrawRectangle(pen1, 100, 30, 130, 200)

        Graphics2.DrawLine(pen1, 300, 100, 300, 150)
        Graphics2.DrawLine(pen1, 350, 100, 350, 150)
        Graphics2.DrawLine(pen1, 300, 150, 350, 150)

        ' The roof peaks at (325,80). Y grows downward, so 80 is higher than 110.
        Graphics2.DrawLine(pen1, 280, 110, 325, 80)
        Graphics2.DrawLine(pen1, 325, 80, 370, 110)


        Dim m As New System.Drawing.Drawing2D.Matrix
        Dim p As New PointF(75, 80)
        m.RotateAt(Angle, p)
        Graphics2.Transform = m
        m.Dispose()
        Graphics2.DrawLine(pen1, 0, 80, 75, 80)
        Graphics2.DrawLine(pen1, 40, 70, 75, 80)
        Graphics2.DrawLine(pen1, 40, 90, 75, 80)

        Graphics2.DrawString($"Wind {Angle}°", font1, pen1.Brush, 0, 55)

    End Sub

    Public Sub MonoGraphics(Angle As Single, Invert As Boolean)

        Graphics3.Clear(SystemColors.Control)
        Graphics3.ResetTransform()

        Graphics3.DrawRectangle(pen1, 100, 30, 130, 200)

        ' Invert sets which side is taller: True puts the roof high at x=370, False puts it high
        ' at x=280.
        If Invert = True Then
            Graphics3.DrawLine(pen1, 280, 110, 370, 80)
            Graphics3.DrawLine(pen1, 300, 100, 300, 150)
            Graphics3.DrawLine(pen1, 350, 80, 350, 150)

        Else

            Graphics3.DrawLine(pen1, 280, 80, 370, 110)
            Graphics3.DrawLine(pen1, 300, 80, 300, 150)
            Graphics3.DrawLine(pen1, 350, 100, 350, 150)
        End If
        ' This floor line is drawn in both cases.
        Graphics3.DrawLine(pen1, 300, 150, 350, 150)


        Dim m As New System.Drawing.Drawing2D.Matrix
        Dim p As New PointF(75, 80)
        m.RotateAt(Angle, p)
        Graphics3.Transform = m
        m.Dispose()

        Graphics3.DrawLine(pen1, 0, 80, 75, 80)
        Graphics3.DrawLine(pen1, 40, 70, 75, 80)
        Graphics3.DrawLine(pen1, 40, 90, 75, 80)
        Graphics3.DrawString($"Wind {Angle}°", font1, pen1.Brush, 0, 55)

    End Sub

End Module
