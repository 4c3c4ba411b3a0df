' Stands in for Infragistics.Win's Appearance and FontData, and for the Infragistics.Win enums
' that frmMAIN's designer sets: the colours, font and text alignment of a part of the grid or of a
' search label.

Namespace Infragistics.Win

    Public Enum DefaultableBoolean
        [Default]
        [True]
        [False]
    End Enum

    Public Enum UIElementBorderStyle
        None
    End Enum

    Public Enum GradientStyle
        Vertical
    End Enum

    Public Enum Alpha
        Transparent
    End Enum

    ''' <summary>
    ''' Colours, font and text alignment for one part of a control. A colour left empty and a font
    ''' part left unset keep the control's own. The control that shows it applies it again on
    ''' every change.
    ''' </summary>
    Public Class Appearance
        Friend Event Changed As EventHandler

        Private _backColor As Color
        Private _foreColor As Color
        Private _textHAlign As String = ""
        Private _textVAlign As String = ""

        Public Sub New()
            FontData = New FontData
            AddHandler FontData.Changed, AddressOf OnChanged
        End Sub

        Public ReadOnly Property FontData As FontData

        Public Property BackColor As Color
            Get
                Return _backColor
            End Get
            Set(value As Color)
                _backColor = value
                OnChanged(Me, EventArgs.Empty)
            End Set
        End Property

        Public Property ForeColor As Color
            Get
                Return _foreColor
            End Get
            Set(value As Color)
                _foreColor = value
                OnChanged(Me, EventArgs.Empty)
            End Set
        End Property

        ''' <summary>"Left", "Center" or "Right".</summary>
        Public Property TextHAlignAsString As String
            Get
                Return _textHAlign
            End Get
            Set(value As String)
                _textHAlign = value
                OnChanged(Me, EventArgs.Empty)
            End Set
        End Property

        ''' <summary>"Top", "Middle" or "Bottom".</summary>
        Public Property TextVAlignAsString As String
            Get
                Return _textVAlign
            End Get
            Set(value As String)
                _textVAlign = value
                OnChanged(Me, EventArgs.Empty)
            End Set
        End Property

        ' Kept only: the stand-in paints plain colours, without gradients, borders or theme alpha.
        Public Property BackColor2 As Color
        Public Property BackGradientStyle As GradientStyle
        Public Property BorderColor As Color
        Public Property ThemedElementAlpha As Alpha

        ''' <summary>The alignment the two strings name; an unset one counts as Left, and as the
        ''' given line (0 Top, 1 Middle, 2 Bottom).</summary>
        Friend Function TextAlign(Optional unsetLine As Integer = 0) As ContentAlignment
            Dim h As Integer = Math.Max(0, Array.IndexOf({"left", "center", "right"}, _textHAlign.ToLower))
            Dim v As Integer = Array.IndexOf({"top", "middle", "bottom"}, _textVAlign.ToLower)
            If v < 0 Then v = unsetLine
            ' ContentAlignment's values are one bit per place: 1, 2, 4 along a line, times 16 a line down.
            Return CType((1 << h) << (4 * v), ContentAlignment)
        End Function

        Private Sub OnChanged(sender As Object, e As EventArgs)
            RaiseEvent Changed(Me, EventArgs.Empty)
        End Sub
    End Class

    ''' <summary>The parts of a font an Appearance sets; the others come from the control's Font.</summary>
    Public Class FontData
        Friend Event Changed As EventHandler

        Private _name As String = ""
        Private _sizeInPoints As Single
        Private _boldAsString As String = ""

        Public Property Name As String
            Get
                Return _name
            End Get
            Set(value As String)
                _name = value
                RaiseEvent Changed(Me, EventArgs.Empty)
            End Set
        End Property

        ''' <summary>0 keeps the control's size.</summary>
        Public Property SizeInPoints As Single
            Get
                Return _sizeInPoints
            End Get
            Set(value As Single)
                _sizeInPoints = value
                RaiseEvent Changed(Me, EventArgs.Empty)
            End Set
        End Property

        ''' <summary>"True" or "False"; anything else keeps the control's weight.</summary>
        Public Property BoldAsString As String
            Get
                Return _boldAsString
            End Get
            Set(value As String)
                _boldAsString = value
                RaiseEvent Changed(Me, EventArgs.Empty)
            End Set
        End Property

        Friend Function Apply(baseFont As Font) As Font
            Dim style As FontStyle = baseFont.Style
            If String.Equals(_boldAsString, "True", StringComparison.OrdinalIgnoreCase) Then style = style Or FontStyle.Bold
            If String.Equals(_boldAsString, "False", StringComparison.OrdinalIgnoreCase) Then style = style And Not FontStyle.Bold
            Return New Font(If(_name = "", baseFont.FontFamily.Name, _name),
                            If(_sizeInPoints > 0, _sizeInPoints, baseFont.SizeInPoints), style)
        End Function
    End Class

End Namespace
