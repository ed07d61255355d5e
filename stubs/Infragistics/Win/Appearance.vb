' Stand-in for Infragistics.Win.Appearance (Infragistics WinForms): a bag of look settings that a control
' reads when it is assigned. Controls of this assembly listen to Changed to pick up later edits.
Namespace Infragistics.Win

    ''' <summary>
    ''' Holds only some of the real Appearance's settings; the real class also has FontData, Cursor
    ''' and AlphaLevel, among others, which are absent here.
    ''' </summary>
    Public Class Appearance

        Private m_BackColor As Color = Color.Empty
        Private m_BackColor2 As Color = Color.Empty
        Private m_BackGradientAlignment As GradientAlignment = GradientAlignment.Default
        Private m_BackGradientStyle As GradientStyle = GradientStyle.Default
        Private m_BorderColor As Color = Color.Empty
        Private m_ForeColor As Color = Color.Empty
        Private m_Image As Object
        Private m_ImageBackground As Image
        Private m_ImageBackgroundStyle As ImageBackgroundStyle = ImageBackgroundStyle.Default
        Private m_ImageHAlign As HAlign = HAlign.Default
        Private m_ImageVAlign As VAlign = VAlign.Default
        Private m_TextHAlign As HAlign = HAlign.Default
        Private m_TextVAlign As VAlign = VAlign.Default
        Private m_TextTrimming As TextTrimming = TextTrimming.Default

        ' Raised whenever a setting changes, so that controls showing this appearance can refresh.
        Friend Event Changed As EventHandler

        Private Sub OnChanged()
            RaiseEvent Changed(Me, EventArgs.Empty)
        End Sub

        Public Sub Reset()
            m_BackColor = Color.Empty
            m_BackColor2 = Color.Empty
            m_BackGradientAlignment = GradientAlignment.Default
            m_BackGradientStyle = GradientStyle.Default
            m_BorderColor = Color.Empty
            m_ForeColor = Color.Empty
            m_Image = Nothing
            m_ImageBackground = Nothing
            m_ImageBackgroundStyle = ImageBackgroundStyle.Default
            m_ImageHAlign = HAlign.Default
            m_ImageVAlign = VAlign.Default
            m_TextHAlign = HAlign.Default
            m_TextVAlign = VAlign.Default
            m_TextTrimming = TextTrimming.Default
            OnChanged()
        End Sub

        Public Property BackColor As Color
            Get
                Return m_BackColor
            End Get
            Set(value As Color)
                m_BackColor = value
                OnChanged()
            End Set
        End Property

        Public Property BackColor2 As Color
            Get
                Return m_BackColor2
            End Get
            Set(value As Color)
                m_BackColor2 = value
                OnChanged()
            End Set
        End Property

        Public Property BackGradientAlignment As GradientAlignment
            Get
                Return m_BackGradientAlignment
            End Get
            Set(value As GradientAlignment)
                m_BackGradientAlignment = value
                OnChanged()
            End Set
        End Property

        Public Property BackGradientStyle As GradientStyle
            Get
                Return m_BackGradientStyle
            End Get
            Set(value As GradientStyle)
                m_BackGradientStyle = value
                OnChanged()
            End Set
        End Property

        Public Property BorderColor As Color
            Get
                Return m_BorderColor
            End Get
            Set(value As Color)
                m_BorderColor = value
                OnChanged()
            End Set
        End Property

        Public Property ForeColor As Color
            Get
                Return m_ForeColor
            End Get
            Set(value As Color)
                m_ForeColor = value
                OnChanged()
            End Set
        End Property

        ' The designers assign an Image (from resources); kept as Object as the callers pass it.
        Public Property Image As Object
            Get
                Return m_Image
            End Get
            Set(value As Object)
                m_Image = value
                OnChanged()
            End Set
        End Property

        Public Property ImageBackground As Image
            Get
                Return m_ImageBackground
            End Get
            Set(value As Image)
                m_ImageBackground = value
                OnChanged()
            End Set
        End Property

        Public Property ImageBackgroundStyle As ImageBackgroundStyle
            Get
                Return m_ImageBackgroundStyle
            End Get
            Set(value As ImageBackgroundStyle)
                m_ImageBackgroundStyle = value
                OnChanged()
            End Set
        End Property

        Public Property ImageHAlign As HAlign
            Get
                Return m_ImageHAlign
            End Get
            Set(value As HAlign)
                m_ImageHAlign = value
                OnChanged()
            End Set
        End Property

        Public Property ImageVAlign As VAlign
            Get
                Return m_ImageVAlign
            End Get
            Set(value As VAlign)
                m_ImageVAlign = value
                OnChanged()
            End Set
        End Property

        Public Property TextHAlign As HAlign
            Get
                Return m_TextHAlign
            End Get
            Set(value As HAlign)
                m_TextHAlign = value
                OnChanged()
            End Set
        End Property

        Public Property TextVAlign As VAlign
            Get
                Return m_TextVAlign
            End Get
            Set(value As VAlign)
                m_TextVAlign = value
                OnChanged()
            End Set
        End Property

        ' The designers write the alignments as text: "Left", "Center", "Right" / "Top", "Middle", "Bottom".
        Public Property TextHAlignAsString As String
            Get
                Return m_TextHAlign.ToString()
            End Get
            Set(value As String)
                TextHAlign = CType([Enum].Parse(GetType(HAlign), value, True), HAlign)
            End Set
        End Property

        Public Property TextVAlignAsString As String
            Get
                Return m_TextVAlign.ToString()
            End Get
            Set(value As String)
                TextVAlign = CType([Enum].Parse(GetType(VAlign), value, True), VAlign)
            End Set
        End Property

        Public Property TextTrimming As TextTrimming
            Get
                Return m_TextTrimming
            End Get
            Set(value As TextTrimming)
                m_TextTrimming = value
                OnChanged()
            End Set
        End Property

        ' The text alignment as a WinForms ContentAlignment; dflt where an axis is left at Default.
        Friend Function GetTextAlign(dflt As ContentAlignment) As ContentAlignment
            Return ToContentAlignment(m_TextHAlign, m_TextVAlign, dflt)
        End Function

        Friend Function GetImageAlign(dflt As ContentAlignment) As ContentAlignment
            Return ToContentAlignment(m_ImageHAlign, m_ImageVAlign, dflt)
        End Function

        Private Shared Function ToContentAlignment(h As HAlign, v As VAlign, dflt As ContentAlignment) As ContentAlignment
            Dim col As Integer
            Dim row As Integer
            Select Case dflt
                Case ContentAlignment.TopLeft, ContentAlignment.MiddleLeft, ContentAlignment.BottomLeft : col = 0
                Case ContentAlignment.TopCenter, ContentAlignment.MiddleCenter, ContentAlignment.BottomCenter : col = 1
                Case Else : col = 2
            End Select
            Select Case dflt
                Case ContentAlignment.TopLeft, ContentAlignment.TopCenter, ContentAlignment.TopRight : row = 0
                Case ContentAlignment.MiddleLeft, ContentAlignment.MiddleCenter, ContentAlignment.MiddleRight : row = 1
                Case Else : row = 2
            End Select
            Select Case h
                Case HAlign.Left : col = 0
                Case HAlign.Center : col = 1
                Case HAlign.Right : col = 2
            End Select
            Select Case v
                Case VAlign.Top : row = 0
                Case VAlign.Middle : row = 1
                Case VAlign.Bottom : row = 2
            End Select
            Dim table As ContentAlignment() = {
                ContentAlignment.TopLeft, ContentAlignment.TopCenter, ContentAlignment.TopRight,
                ContentAlignment.MiddleLeft, ContentAlignment.MiddleCenter, ContentAlignment.MiddleRight,
                ContentAlignment.BottomLeft, ContentAlignment.BottomCenter, ContentAlignment.BottomRight}
            Return table(row * 3 + col)
        End Function

    End Class

End Namespace
