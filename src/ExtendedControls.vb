''' <summary>
''' Supplies two WinForms helpers for the leaderboard form. cPlace holds eight ordinal labels,
''' "First" through "Eighth", built by its constructor and read by zero-based index until RemoveAll
''' empties the list. cProgressBar does its own painting on top of ProgressBar. In block style,
''' OnPaint draws a fill sized by Value over Maximum; in marquee style it draws a band that a
''' private timer slides rightward across the control. Both modes use a three-stop gradient from
''' Color1..Color3 at Position1..Position3, overlaid with a translucent white blend. Setting Style
''' starts or stops the timer, and each Value set or timer tick invalidates the control so OnPaint
''' runs again.
''' </summary>
Public Class cPlace : Inherits LeaderBoard.cLeaderBase


	''' <summary>
	''' Order matters: Place(0) is "First" and Place(7) is "Eighth", and only the constructor fills
	''' the list.
	''' </summary>
	Private m_Places As New List(Of String)

	Public Sub New(ByVal frm As frmMain)
		MyBase.New(frm)
		m_Places.Add("First")
		m_Places.Add("Second")
		m_Places.Add("Third")
		m_Places.Add("Fourth")
		m_Places.Add("Fifth")
		m_Places.Add("Sixth")
		m_Places.Add("Seventh")
		m_Places.Add("Eighth")

	End Sub

	Public Function Count() As Integer

		Return m_Places.Count

	End Function

	''' <summary>
	''' The index is zero-based; an index below 0, at or above Count, or any index after RemoveAll
	''' throws ArgumentOutOfRangeException.
	''' </summary>
	Public Function Place(ByVal index As Integer) As String

		Return m_Places(index)

	End Function

	Public Sub RemoveAll()
		If m_Places.Count > 0 Then
			' Walks from the last element down so each RemoveAt hits the current end; with eight
			' entries it removes index 7, then 6, down to 0.
			For i As Integer = m_Places.Count To 1 Step -1
				m_Places.RemoveAt(i - 1)
			Next
		End If
	End Sub

End Class


Public Class cProgressBar
    Inherits ProgressBar

    ' Class Fields
    Private m_Percentage As Integer

    ''' <summary>
    ''' OnPaint reads this number through Value to scale the fill and prints it as the label.
    ''' Setting Percentage directly does not repaint, while setting Value does.
    ''' </summary>
    Public Property Percentage() As Integer
        Get
            Return m_Percentage
        End Get
        Set(ByVal Value As Integer)
            m_Percentage = Value
        End Set
    End Property

    Private m_ShowText As Boolean

    Public Property ShowText() As Boolean
        Get
            Return m_ShowText
        End Get
        Set(ByVal Value As Boolean)
            m_ShowText = Value
        End Set
    End Property

    Private m_Color1 As Color

    Public Property Color1() As Color
        Get
            Return m_Color1
        End Get
        Set(ByVal Value As Color)
            m_Color1 = Value
        End Set
    End Property

    Private m_Color2 As Color

    Public Property Color2() As Color
        Get
            Return m_Color2
        End Get
        Set(ByVal Value As Color)
            m_Color2 = Value
        End Set
    End Property

    Private m_Color3 As Color

    Public Property Color3() As Color
        Get
            Return m_Color3
        End Get
        Set(ByVal Value As Color)
            m_Color3 = Value
        End Set
    End Property

    Private m_Position1 As Single

    Public Property Position1() As Single
        Get
            Return m_Position1
        End Get
        Set(ByVal Value As Single)
            m_Position1 = Value
        End Set
    End Property

    Private m_Position2 As Single

    Public Property Position2() As Single
        Get
            Return m_Position2
        End Get
        Set(ByVal Value As Single)
            m_Position2 = Value
        End Set
    End Property

    Private m_Position3 As Single

    Public Property Position3() As Single
        Get
            Return m_Position3
        End Get
        Set(ByVal Value As Single)
            m_Position3 = Value
        End Set
    End Property

    ''' <summary>
    ''' Each Tick moves _rec, the band that OnPaint fills in marquee style; the timer runs only
    ''' while Style is Marquee.
    ''' </summary>
    Private t As New Timer()
    Private _rec As RectangleF

    Private _marqueeWidth As Single = 0.0F

    Public Property MarqueeWidth() As Single
        Get
            Return Me._marqueeWidth
        End Get
        Set(ByVal value As Single)
            Me._marqueeWidth = value
            ' A width of 0 or less keeps the current band, so the quarter-width band from the
            ' constructor stays in use. The height comes from ClientSize at the moment of the set.
            If MarqueeWidth > 0.0F Then Me._rec = New RectangleF(-MarqueeWidth, 0, MarqueeWidth, Me.ClientSize.Height)
        End Set
    End Property

    Private _style As ProgressBarStyle = ProgressBarStyle.Blocks

    ''' <summary>
    ''' Shadows the base Style, which keeps its default; OnPaint reads only _style. Marquee resets
    ''' the band to the left edge when MarqueeWidth is positive and starts the timer; any other
    ''' style stops it, leaving _rec where it was.
    ''' </summary>
    Public Shadows Property Style() As ProgressBarStyle
        Get
            Return Me._style
        End Get
        Set(ByVal value As ProgressBarStyle)
            Me._style = value
            If Me._style = ProgressBarStyle.Marquee Then
                If MarqueeWidth > 0.0F Then Me._rec = New RectangleF(-MarqueeWidth, 0, MarqueeWidth, Me.ClientSize.Height)
                Me.t.Start()
            Else
                Me.t.[Stop]()
            End If
        End Set
    End Property

    Private _marqueeAnimationSpeed As Integer = 100

    Public Property MarqueeAnimationSpeed() As Integer
        Get
            Return Me._marqueeAnimationSpeed
        End Get
        Set(ByVal value As Integer)
            Me._marqueeAnimationSpeed = value
            ' The speed goes straight into the timer interval in milliseconds, and the WinForms
            ' timer rejects a value below 1.
            Me.t.Interval = Me._marqueeAnimationSpeed
        End Set
    End Property

    Private m_MarqueeIncrement As Integer

    Public Property MarqueeIncrement() As Integer
        Get
            Return m_MarqueeIncrement
        End Get
        Set(ByVal Value As Integer)
            m_MarqueeIncrement = Value
        End Set
    End Property

    ''' <summary>
    ''' The base Value is never set here; the number goes to Percentage, and Invalidate schedules
    ''' the repaint that shows it.
    ''' </summary>
    Public Shadows Property Value() As Integer
        Get
            Return Percentage
        End Get
        Set(ByVal value As Integer)
            Percentage = value
            Invalidate()
        End Set
    End Property

    Private m_DrawBlendShadow As Boolean

    Public Property DrawBlendShadow() As Boolean
        Get
            Return m_DrawBlendShadow
        End Get
        Set(ByVal Value As Boolean)
            m_DrawBlendShadow = Value
        End Set
    End Property

    Public Sub New()
        ' UserPaint hands all drawing to OnPaint, and double buffering stops the marquee
        ' flickering as it repaints on every tick.
        Me.SetStyle(ControlStyles.UserPaint, True)
        DoubleBuffered = True

        Color1 = Color.Lime
        Color2 = Color.Green
        Color3 = Color.Red

        Position1 = 0.0F
        ' The default stops put Color2 at 55% of the gradient, so a full bar runs lime to green
        ' across just over half its width and green to red across the rest.
        Position2 = 0.55F
        Position3 = 1.0F

        MarqueeIncrement = 5
        DrawBlendShadow = True

        ' ClientSize here is the size at construction, so this quarter-width band does not follow
        ' later resizing; setting MarqueeWidth or choosing Marquee replaces it.
        Me._rec = New RectangleF((-Me.ClientSize.Width) / 4.0F, 0, Me.ClientSize.Width / 4.0F, Me.ClientSize.Height)
        Me.t.Interval = Me.MarqueeAnimationSpeed
        AddHandler Me.t.Tick, AddressOf Me.t_Tick
    End Sub

    Private Sub t_Tick(ByVal sender As Object, ByVal e As EventArgs)
        ' RectangleF is a structure, so the band is rebuilt with X advanced by MarqueeIncrement
        ' pixels per tick.
        Me._rec = New RectangleF(Me._rec.X + MarqueeIncrement, Me._rec.Y, Me._rec.Width, Me._rec.Height)

        ' Wraps once the left edge is more than a band-width past the right edge. With client
        ' width 200, a 50-wide band and increment 5, X climbs from -50, reaches 255 on the 61st
        ' tick, and restarts at -50.
        If Me._rec.X > Me.ClientSize.Width + Me._rec.Width Then Me._rec.X = -Me._rec.Width
        Me.Invalidate()
    End Sub

    ''' <summary>
    ''' Fill width is the client width scaled by Value / Maximum, less the 4-pixel margin: width 204,
    ''' Value 50 and Maximum 100 give 98. A Maximum of 0 throws on the Decimal division.
    ''' </summary>
    Protected Overrides Sub OnPaint(ByVal e As PaintEventArgs)
        ' Calculate area for drawing the progress.
        Dim rec As Rectangle = Me.ClientRectangle
        ' The 4 subtracted off the width and height allow for a 2 pixel margin around the progress indicator.
        rec.Width = CInt(CDec(rec.Width) * (CDec(Value) / CDec(Maximum))) - 4

        ' Draws the system-styled trough when visual styles are available; otherwise a gray
        ' outline stands in, and the fill is painted over either one.
        If ProgressBarRenderer.IsSupported Then
            ProgressBarRenderer.DrawHorizontalBar(e.Graphics, e.ClipRectangle)
        Else
            e.Graphics.DrawRectangle(Pens.Gray, 0, 0, Me.Width, Me.Height)
        End If

        ' Draw the progress within the provided margins.
        rec.Height -= 4

        ' The code below is for percentage blocks
        If Me.Style <> ProgressBarStyle.Marquee Then

            ' The gradient spans the whole client rectangle, so a partial fill shows only its left
            ' part. At 50% the bar stops short of Color2 at 0.55.
            Using brush As New Drawing2D.LinearGradientBrush(Me.ClientRectangle, Color.Green, Color.Red, 0.0F)
                Dim cb As New Drawing2D.ColorBlend()
                cb.Colors = New Color() {Color1, Color2, Color3}
                cb.Positions = New Single() {Position1, Position2, Position3}

                brush.InterpolationColors = cb
                e.Graphics.FillRectangle(brush, 2, 2, rec.Width, rec.Height)
            End Using

            ' Draw the reflection effect
            Using brush As Drawing2D.LinearGradientBrush = New Drawing2D.LinearGradientBrush(Me.ClientRectangle, Color.FromArgb(147, 255, 255, 255), Color.FromArgb(0, 255, 255, 255), Drawing2D.LinearGradientMode.Vertical)
                Dim cb As Drawing2D.ColorBlend = New Drawing2D.ColorBlend()

                cb.Colors = New Color() {Color.FromArgb(40, 255, 255, 255), Color.FromArgb(147, 255, 255, 255), Color.FromArgb(40, 255, 255, 255), Color.FromArgb(0, 255, 255, 255)}
                cb.Positions = New Single() {0.0F, 0.12F, 0.39F, 1.0F}

                brush.InterpolationColors = cb
                ' Vertical mode runs this blend top to bottom: brightest 12% of the way down,
                ' fading to fully transparent at the bottom.
                brush.WrapMode = Drawing2D.WrapMode.Tile

                ' Uses the same rectangle as the fill, so the gloss covers only the filled part.
                e.Graphics.FillRectangle(brush, 2, 2, rec.Width, rec.Height)
            End Using

            If ShowText Then

                ' Create the text String
                Using brush As New SolidBrush(ForeColor)
                    ' The label is the raw Percentage, not Value against Maximum: with Maximum 200
                    ' and Value 50 the fill covers about a quarter but the text reads "50 %". It
                    ' is centered on the whole control, not on the filled part.
                    Dim _SizF2 As SizeF = e.Graphics.MeasureString(Percentage.ToString() & " %", Font)
                    e.Graphics.DrawString(Percentage.ToString() & " %", Font, brush,
                        New PointF((Width - _SizF2.Width) / 2, (Height - _SizF2.Height) / 2))
                End Using
            End If

        Else
            ' draw Marquee
            Using brush As New Drawing2D.LinearGradientBrush(Me._rec, Color.Green, Color.Red, 0.0F)
                ' The gradient bounds are _rec, so the color stops travel with the band instead of
                ' staying fixed to the control as in block style.
                Dim cb As New Drawing2D.ColorBlend()
                cb.Colors = New Color() {Color1, Color2, Color3}
                cb.Positions = New Single() {Position1, Position2, Position3}

                brush.InterpolationColors = cb
                e.Graphics.FillRectangle(brush, Me._rec)
            End Using

            ' Draw the reflection effect
            If DrawBlendShadow Then
                ' DrawBlendShadow governs only the marquee band; block style always draws its
                ' gloss.
                Using brush As New Drawing2D.LinearGradientBrush(Me._rec, Color.FromArgb(147, 255, 255, 255), Color.FromArgb(0, 255, 255, 255), Drawing2D.LinearGradientMode.Vertical)
                    Dim cb As New Drawing2D.ColorBlend()

                    cb.Colors = New Color() {Color.FromArgb(40, 255, 255, 255), Color.FromArgb(147, 255, 255, 255), Color.FromArgb(40, 255, 255, 255), Color.FromArgb(0, 255, 255, 255)}
                    cb.Positions = New Single() {0.0F, 0.12F, 0.39F, 1.0F}

                    brush.InterpolationColors = cb
                    brush.WrapMode = Drawing2D.WrapMode.Tile

                    e.Graphics.FillRectangle(brush, Me._rec)
                End Using
            End If
        End If
    End Sub

    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        ' The timer is disposed first so no further tick invalidates a control that is being torn
        ' down.
        t.Dispose()
        MyBase.Dispose(disposing)
    End Sub

End Class
