''' <summary>
''' Makes tool strip and menu strip backgrounds flat. The ToolStrip gradient begin, middle and end
''' colors, and the MenuStrip gradient begin and end colors, all return the same
''' LORVATRO.UI.EPOcolors.backColorControls value, so gradients in these areas drawn from this table
''' are one solid color. Any color not overridden keeps the ProfessionalColorTable default.
''' </summary>
Class CustomProfessionalColors
    Inherits ProfessionalColorTable
    Public Overrides ReadOnly Property ToolStripGradientBegin() As Color
        Get
            Return LORVATRO.UI.EPOcolors.backColorControls
        End Get
    End Property
    Public Overrides ReadOnly Property ToolStripGradientMiddle() As Color
        Get
            Return LORVATRO.UI.EPOcolors.backColorControls
        End Get
    End Property
    Public Overrides ReadOnly Property ToolStripGradientEnd() As Color
        Get
            Return LORVATRO.UI.EPOcolors.backColorControls
        End Get
    End Property
    Public Overrides ReadOnly Property MenuStripGradientBegin() As Color
        Get
            Return LORVATRO.UI.EPOcolors.backColorControls
        End Get
    End Property
    Public Overrides ReadOnly Property MenuStripGradientEnd() As Color
        Get
            Return LORVATRO.UI.EPOcolors.backColorControls
        End Get
    End Property

End Class
