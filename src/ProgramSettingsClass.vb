''' <summary>
''' Holds display settings in memory: a fixed version string, plus back color, fore color and word
''' wrap, which start as white, black and on and change only through setters that accept any value.
''' </summary>
Public Class ProgramSettingsClass
    ''' <summary>
    ''' Read-only and set at declaration, so every instance reports the same version.
    ''' </summary>
    Private ReadOnly _Version As String = "V.3A"
    Public ReadOnly Property Version As String
        Get
            Return _Version
        End Get
    End Property

    Private _BackColor As Color = Color.White
    Public Property BackColor As Color
        Get
            Return _BackColor
        End Get
        Set(value As Color)
            _BackColor = value
        End Set
    End Property

    Private _ForeColor As Color = Color.Black
    Public Property ForeColor As Color
        Get
            Return _ForeColor
        End Get
        Set(value As Color)
            _ForeColor = value
        End Set
    End Property

    Private _WordWrap As Boolean = True
    Public Property WordWrap As Boolean
        Get
            Return _WordWrap
        End Get
        Set(value As Boolean)
            _WordWrap = value
        End Set
    End Property
End Class
