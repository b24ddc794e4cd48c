Namespace Controls
''' <summary>
''' Supplies colours to a professional-style ToolStrip renderer. A pressed button gets one fixed
''' colour at begin, middle and end, so it has a flat fill, plus a white border. Every other colour
''' is inherited from the base table.
''' </summary>
Public Class CustomColorTable
    Inherits Windows.Forms.ProfessionalColorTable

    Public Overrides ReadOnly Property ButtonPressedGradientBegin() As Color
        Get
            Return Color.FromArgb(255, 193, 66)
        End Get
    End Property

    Public Overrides ReadOnly Property ButtonPressedGradientMiddle() As Color
        Get
            Return Color.FromArgb(255, 193, 66)
        End Get
    End Property

    Public Overrides ReadOnly Property ButtonPressedGradientEnd() As Color
        Get
            Return Color.FromArgb(255, 193, 66)
        End Get
    End Property

    Public Overrides ReadOnly Property ButtonPressedBorder() As Color
        Get
            Return Color.White
        End Get
    End Property

End Class
End Namespace
