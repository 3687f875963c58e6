''' <summary>
''' Overrides a ProfessionalColorTable so tool strip and menu strip backgrounds take the current
''' Windows caption gradient system colors and follow the user's theme, while every other color
''' keeps the base table's value.
''' </summary>
Class CustomProfessionalColors
    Inherits ProfessionalColorTable

    Public Overrides ReadOnly Property ToolStripGradientBegin() As System.Drawing.Color
        Get
            Return SystemColors.GradientActiveCaption
        End Get
    End Property

    ''' <summary>
    ''' Begin and middle both return the active caption color, so the tool strip gradient holds that
    ''' color until past its midpoint.
    ''' </summary>
    Public Overrides ReadOnly Property ToolStripGradientMiddle() As System.Drawing.Color
        Get
            Return SystemColors.GradientActiveCaption
        End Get
    End Property

    Public Overrides ReadOnly Property ToolStripGradientEnd() As System.Drawing.Color
        Get
            ' Only the end uses the inactive caption color, which gives the tool strip a fade.
            Return SystemColors.GradientInactiveCaption
        End Get
    End Property

    Public Overrides ReadOnly Property MenuStripGradientBegin() As System.Drawing.Color
        Get
            Return SystemColors.GradientInactiveCaption
        End Get
    End Property

    ''' <summary>
    ''' This matches MenuStripGradientBegin, so the menu strip is drawn in one flat color.
    ''' </summary>
    Public Overrides ReadOnly Property MenuStripGradientEnd() As System.Drawing.Color
        Get
            Return SystemColors.GradientInactiveCaption
        End Get
    End Property
End Class
