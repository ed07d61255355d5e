''' <summary>
''' Draws text with a black drop shadow, centred horizontally on x with y as its top. Each overload
''' measures the string, moves x left by half its width, paints the shadow first and the text over
''' it. The first overload offsets the shadow 5 right and 3 up; the second takes offsets, positive
''' yOffset moving up.
''' </summary>
Module mdlTextEffect

    Sub CreateShadowText(ByRef gGraphics As Graphics, ByVal fFont As Font,
                             ByVal strText As String, ByVal bBrush As Brush,
                             ByVal x As Single, ByVal y As Single)

        Dim sMeasure As SizeF = gGraphics.MeasureString(strText, fFont)

        x = x - (sMeasure.Width / 2)

        gGraphics.DrawString(strText, fFont, Brushes.Black, x + 5, y - 3)

        gGraphics.DrawString(strText, fFont, bBrush, x, y)

    End Sub


    Sub CreateShadowText(ByRef gGraphics As Graphics, ByVal fFont As Font,
                         ByVal strText As String, ByVal bBrush As Brush,
                         ByVal x As Single, ByVal y As Single,
                         ByVal xOffset As Single, ByVal yOffset As Single)

        Dim sMeasure As SizeF = gGraphics.MeasureString(strText, fFont)

        x = x - (sMeasure.Width / 2)


        gGraphics.DrawString(strText, fFont, Brushes.Black, x + xOffset, y - yOffset)

        gGraphics.DrawString(strText, fFont, bBrush, x, y)


    End Sub

End Module
