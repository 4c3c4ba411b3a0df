' Stands in for Infragistics.Win.Misc.UltraLabel, the label frmMAIN uses for its search buttons
' and the progress panel's caption: a Windows Forms Label that takes its look from an Appearance.

Namespace Infragistics.Win.Misc

    Public Class UltraLabel
        Inherits Label

        Private _appearance As Appearance
        Private _hotTrackAppearance As Appearance
        Private _useHotTracking As DefaultableBoolean
        Private _wrapText As Boolean = True
        Private _baseFont As Font
        Private _hot As Boolean

        Public Sub New()
            Appearance = New Appearance
            HotTrackAppearance = New Appearance
        End Sub

        Public Property Appearance As Appearance
            Get
                Return _appearance
            End Get
            Set(value As Appearance)
                If _appearance IsNot Nothing Then RemoveHandler _appearance.Changed, AddressOf AppearanceChanged
                _appearance = value
                AddHandler _appearance.Changed, AddressOf AppearanceChanged
                ApplyLook()
            End Set
        End Property

        ''' <summary>Its colours are laid over Appearance's while the mouse is over the label, if
        ''' UseHotTracking is True.</summary>
        Public Property HotTrackAppearance As Appearance
            Get
                Return _hotTrackAppearance
            End Get
            Set(value As Appearance)
                If _hotTrackAppearance IsNot Nothing Then RemoveHandler _hotTrackAppearance.Changed, AddressOf AppearanceChanged
                _hotTrackAppearance = value
                AddHandler _hotTrackAppearance.Changed, AddressOf AppearanceChanged
                ApplyLook()
            End Set
        End Property

        Public Property UseHotTracking As DefaultableBoolean
            Get
                Return _useHotTracking
            End Get
            Set(value As DefaultableBoolean)
                _useHotTracking = value
                ApplyLook()
            End Set
        End Property

        ''' <summary>False keeps the text on one line.</summary>
        Public Property WrapText As Boolean
            Get
                Return _wrapText
            End Get
            Set(value As Boolean)
                _wrapText = value
                Invalidate()
            End Set
        End Property

        ''' <summary>The font the Appearance's FontData is laid over.</summary>
        Public Overrides Property Font As Font
            Get
                ' Reading Font gives the font with the Appearance's FontData already applied, not
                ' the font last set, because ApplyLook writes the result into the Label's own
                ' Font. Infragistics applies FontData only when it draws, and Font keeps the font
                ' that was set.
                Return MyBase.Font
            End Get
            Set(value As Font)
                _baseFont = value
                ApplyLook()
            End Set
        End Property

        Private Sub AppearanceChanged(sender As Object, e As EventArgs)
            ApplyLook()
        End Sub

        Private Sub ApplyLook()
            If _appearance Is Nothing OrElse _hotTrackAppearance Is Nothing Then Exit Sub
            Dim hot As Boolean = _hot AndAlso _useHotTracking = DefaultableBoolean.True
            BackColor = If(hot AndAlso Not _hotTrackAppearance.BackColor.IsEmpty, _hotTrackAppearance.BackColor, _appearance.BackColor)
            ForeColor = If(hot AndAlso Not _hotTrackAppearance.ForeColor.IsEmpty, _hotTrackAppearance.ForeColor, _appearance.ForeColor)
            Dim f As Font = _appearance.FontData.Apply(If(_baseFont, MyBase.Font))
            If Not f.Equals(MyBase.Font) Then MyBase.Font = f
            TextAlign = _appearance.TextAlign()
            Invalidate()
        End Sub

        Protected Overrides Sub OnMouseEnter(e As EventArgs)
            _hot = True
            ApplyLook()
            MyBase.OnMouseEnter(e)
        End Sub

        Protected Overrides Sub OnMouseLeave(e As EventArgs)
            _hot = False
            ApplyLook()
            MyBase.OnMouseLeave(e)
        End Sub

        ''' <summary>Draws the text in its alignment, on one line unless WrapText is True.</summary>
        Protected Overrides Sub OnPaint(e As PaintEventArgs)
            Dim a As Integer = CInt(TextAlign)
            Dim flags As TextFormatFlags = If(_wrapText, TextFormatFlags.WordBreak, TextFormatFlags.SingleLine)
            If (a And &H444) <> 0 Then flags = flags Or TextFormatFlags.Right
            If (a And &H222) <> 0 Then flags = flags Or TextFormatFlags.HorizontalCenter
            If (a And &H70) <> 0 Then flags = flags Or TextFormatFlags.VerticalCenter
            If (a And &H700) <> 0 Then flags = flags Or TextFormatFlags.Bottom
            TextRenderer.DrawText(e.Graphics, Text, Font, ClientRectangle, ForeColor, flags)
        End Sub
    End Class

End Namespace
