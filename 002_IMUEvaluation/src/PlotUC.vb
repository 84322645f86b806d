' Draws a scrolling strip chart of several numeric traces into an off-screen bitmap shown in
' PictureBox1. Callers register traces with AddTrace and then call Plot once per sample. Each Plot
' call writes one column at xCounter: it erases the old column, restores the grid there, joins
' each trace to its previous sample, and wraps back to column 0 past the picture width. Samples
' are kept in each TraceCLS.Yd so that NewBitMap can redraw everything after a scale, grid or size
' change, while ClearBitMap redraws only the grid. All drawing paths share one transform, with the
' origin at mid-height and y pointing up, and one pixels-per-unit factor, Height / (2 * Ymax).
Imports System.Collections.ObjectModel

Public Class PlotUC
    ''' <summary>
    ''' Half the vertical range in data units, so the plot spans -Ymax to +Ymax and the factor
    ''' Height / (2 * Ymax) maps it onto the control height.
    ''' </summary>
    Private _Ymax As Single = 60
    ''' <summary>
    ''' Allowed Ymax values stepped through by ChangeScale; they must stay in ascending order
    ''' because its lookup stops at the first entry not below Ymax.
    ''' </summary>
    Public ScaleArray() As Single
    ''' <summary>
    ''' Grid spacings in data units, stepped by ChangeGridGap and kept ascending. The array has the
    ''' same length as ScaleArray, and the defaults start at the same index: Ymax 60 and spacing 10
    ''' are both index 3.
    ''' </summary>
    Public GridGapArray() As Single
    ''' <summary>
    ''' Next column for Plot to draw and the index into every trace's Yd; it also bounds the samples
    ''' the stats cover. It is reset to 0 on wrap-around or by ClearBitMap(True).
    ''' </summary>
    Dim xCounter As Integer
    ''' <summary>
    ''' Replaced in New, where NewBitMap creates a bitmap that matches PictureBox1.
    ''' </summary>
    Dim BM As New Bitmap(300, 200)
    ''' <summary>
    ''' Bound to BM, so it is recreated whenever BM is; NewBitMap and ClearBitMap also give it the
    ''' mid-height, y-up transform that every drawing call relies on.
    ''' </summary>
    Dim BMG As Graphics = Graphics.FromImage(BM)

#Region "Properties"
    Public Grid As New GridCLS
    ''' <summary>
    ''' Keyed by trace label; insertion order also gives each trace its Index into the sample list
    ''' passed to Plot.
    ''' </summary>
    Public Traces As New TraceCollection
    Private _Title As String
    Public Property Title() As String
        Get
            Return _Title
        End Get
        Set(ByVal value As String)
            _Title = value
            lblTitle.Text = value
        End Set
    End Property

    Private _ScaleUnitsText As String
    ''' <summary>
    ''' Setting this rebuilds the title label from the stored title plus the units, whereas setting
    ''' Title afterwards replaces the label with the bare title, so set Title first.
    ''' </summary>
    Public Property ScaleUnitsText() As String
        Get
            Return _ScaleUnitsText
        End Get
        Set(ByVal value As String)
            _ScaleUnitsText = value
            lblTitle.Text = _Title & " (" & value & ")"
        End Set
    End Property

    ''' <summary>
    ''' The setter only refreshes the peak and scale labels; the picture shows the new range only
    ''' after NewBitMap runs, as ChangeScale does.
    ''' </summary>
    Public Property Ymax() As Single
        Get
            Return _Ymax
        End Get
        Set(ByVal value As Single)
            _Ymax = value
            lblPkPos.Text = Ymax
            lblPkNeg.Text = (-1 * Ymax)
            lblScale2.Text = value.ToString
        End Set
    End Property
    Private Const ScaleFactorX As Single = 1.0
    Dim ContinuousStats As Boolean = False
#End Region

    ''' <summary>
    ''' Fills both step tables before NewBitMap, which reads Ymax and the grid spacing to draw the
    ''' first, empty frame.
    ''' </summary>
    Public Sub New()
        ' This call is required by the Windows Form Designer.
        InitializeComponent()

        ' Add any initialization after the InitializeComponent() call.
        ScaleArray = New Single() {1, 10, 30, 60, 120}
        GridGapArray = New Single() {0.25, 1, 5, 10, 50}
        NewBitMap()
    End Sub

    Private Sub PlotUC_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        lblPkPos.Text = Ymax
        lblPkNeg.Text = (-1 * Ymax)
        lblScale2.Text = Ymax
    End Sub

    ''' <summary>
    ''' A right-click opens the options panel at a fixed left offset, and lblclose hides it again.
    ''' </summary>
    Private Sub PictureBox1_MouseClick(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles PictureBox1.MouseClick
        If e.Button = Windows.Forms.MouseButtons.Right Then
            PanelMenu.Left = 110
            PanelMenu.Visible = True
        End If
    End Sub

    Private Sub PictureBox1_MouseMove(ByVal sender As System.Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles PictureBox1.MouseMove
        lblCursorX.Text = "X = " & e.X
        Dim y As Double
        ' Inverts the plot scale by dividing the pixel distance above the picture's centre by
        ' pixels per unit. Example: with a control height of 200 and Ymax 60 the factor is 200 /
        ' 120 ≈ 1.67, so a cursor 50 px above centre shows Y = 30.
        y = (PictureBox1.Height / 2 - e.Y) / (Me.Height / (2 * Ymax))
        lblCursorY.Text = "Y = " & y.ToString("0.#")
    End Sub

    Private Sub lblclose_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles lblclose.Click
        PanelMenu.Visible = False
    End Sub

    Private Sub ckStats_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles ckStats.Click
        If ckStats.Checked Then
            ' Places the stats table 5 px inside the right edge and starts it on the first trace,
            ' so a trace must exist before the box is ticked; Traces(0) on an empty collection
            ' throws.
            TLPstats.Left = CInt(Me.Width - (TLPstats.Width + 5))
            TLPstats.Visible = True
            lblName.Text = Traces(0).Label
            lblColor.Text = Traces(0).ColorString
            UpdateStats(xCounter) ' calc the most recent real stats
        Else
            TLPstats.Visible = False
        End If
    End Sub

    ''' <summary>
    ''' Finds Ymax's place in ScaleArray, steps one entry, wraps at either end, and redraws at the
    ''' new range.
    ''' </summary>
    Private Sub ChangeScale(ByVal increment As Integer)
        ' This should always be 1 for up and -1 for down
        If increment < -1 Or increment > 1 Then
            ' Any other step could move past both ends, and the wrap checks below only catch -1
            ' and Count.
            Throw New Exception("Increment out of range")
        End If

        ' A Ymax lying between entries counts as the next larger one, and a Ymax above every entry
        ' counts as the last. For example, Ymax 45 is treated as 60, so stepping down gives 30.
        Dim CurrentScaleIndex As Integer = (ScaleArray.Count - 1) 'default to the end (largest
        For i = 0 To ScaleArray.Count - 1 'Loop through the array
            If Ymax <= ScaleArray(i) Then 'Should stop at the lowest value possible
                CurrentScaleIndex = i
                Exit For
            End If
        Next

        'Step to the next level
        CurrentScaleIndex += increment
        ' Wraps around: from Ymax 120 (index 4) a step up gives index 5, which becomes 0, so Ymax
        ' becomes 1; stepping down from 1 gives 120.
        If CurrentScaleIndex = -1 Then
            CurrentScaleIndex = ScaleArray.Count - 1
        ElseIf CurrentScaleIndex = ScaleArray.Count Then
            CurrentScaleIndex = 0
        End If

        Ymax = ScaleArray(CurrentScaleIndex)
        LBLGridSpacing.Text = Grid.HorizontalSpacingUnits.ToString()
        ' Spacing in units times pixels per unit; for example, spacing 10 with Ymax 60 and height
        ' 200 gives 10 × 200 / 120 ≈ 16.7 px between horizontal grid lines.
        Grid.HorizontalSpacingPixels = Grid.HorizontalSpacingUnits * (Me.Height / (2 * Ymax))
        NewBitMap()

        ' Lets the picture repaint before the caller continues; ScaleUp and ScaleDown run
        ' ChangeGridGap straight after this.
        Application.DoEvents()
    End Sub

    Private Sub ChangeGridGap(ByVal increment As Integer)
        ' This should always be 1 for up and -1 for down
        If increment < -1 Or increment > 1 Then
            Throw New Exception("Increment out of range")
        End If

        Dim FloatingGridGap As Single = Grid.HorizontalSpacingUnits
        Dim CurrentGapIndex As Integer = (GridGapArray.Count - 1) 'default to the end (largest)
        For i = 0 To GridGapArray.Count - 1 'Loop through the array
            ' Same lookup as ChangeScale. The default spacing 10 is index 3, so GridUp gives 50,
            ' and GridUp from 50 wraps to 0.25.
            If FloatingGridGap <= GridGapArray(i) Then 'Should stop at the lowest value possible
                CurrentGapIndex = i
                Exit For
            End If
        Next

        'Step to the next level
        CurrentGapIndex += increment
        If CurrentGapIndex = -1 Then
            CurrentGapIndex = GridGapArray.Count - 1
        ElseIf CurrentGapIndex = GridGapArray.Count Then
            CurrentGapIndex = 0
        End If

        Grid.HorizontalSpacingUnits = GridGapArray(CurrentGapIndex)
        LBLGridSpacing.Text = Grid.HorizontalSpacingUnits.ToString()
        Grid.HorizontalSpacingPixels = Grid.HorizontalSpacingUnits * (Me.Height / (2 * Ymax))
        NewBitMap()

        Application.DoEvents()
    End Sub

    Private Sub PlotUC_Resize(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Resize
        PlotResize()
    End Sub

    ''' <summary>
    ''' Only recomputes the grid spacing and moves labels to the new picture height; the bitmap
    ''' keeps its old size until NewBitMap or ClearBitMap runs.
    ''' </summary>
    Private Sub PlotResize()
        Grid.HorizontalSpacingPixels = Grid.HorizontalSpacingUnits * (Me.Height / (2 * Ymax))
        lblZero.Top = CInt(PictureBox1.Height / 2 + 2)
        lblPkNeg.Top = CInt(PictureBox1.Height - lblPkNeg.Height - 2)
        lblCursorX.Top = CInt(PictureBox1.Height - lblCursorX.Height - 2)
        lblCursorY.Top = CInt(PictureBox1.Height - lblCursorY.Height - 2)
    End Sub

    Private Sub LBLStatName_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles LBLStatName.Click
        ' Moves to the next trace by Index and wraps to 0 after the last one. This relies on
        ' AddTrace making each Index equal to the trace's position in Traces.
        Dim idx As Integer = (Traces.Item(lblName.Text).Index + 1) Mod Traces.Count
        lblName.Text = Traces(idx).Label
        lblColor.Text = Traces(idx).ColorString
        UpdateStats(xCounter) ' calc the most recent real stats
    End Sub

    ''' <summary>
    ''' Steps range and grid gap together. Once GridUp or GridDown has moved only the gap, the two
    ''' tables no longer sit at the same index.
    ''' </summary>
    Private Sub ScaleUp_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles ScaleUp.Click
        ChangeScale(1)
        ChangeGridGap(1)
    End Sub

    Private Sub ScaleDown_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles ScaleDown.Click
        ChangeScale(-1)
        ChangeGridGap(-1)
    End Sub

    Private Sub GridUp_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles GridUp.Click
        ChangeGridGap(1)
    End Sub

    Private Sub GridDown_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles GridDown.Click
        ChangeGridGap(-1)
    End Sub

    ''' <summary>
    ''' Draws an empty grid but keeps the stored samples and xCounter, so a later NewBitMap brings
    ''' the old traces back and Plot carries on at the same column.
    ''' </summary>
    Private Sub ButtonClear_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ButtonClear.Click
        ClearBitMap()
    End Sub

    ''' <summary>
    ''' Colour follows insertion order: the first trace is red, the second green, the third blue,
    ''' and all later ones black. Index is the count before adding, so it equals the trace's
    ''' position and picks the element of Plot's input list that feeds this trace.
    ''' </summary>
    Public Sub AddTrace(ByVal Label As String, ByVal RegName As String, Optional ByVal visible As Boolean = True)

        Dim TraceColor As Color
        Select Case Traces.Count
            Case 0
                TraceColor = Color.Red
            Case 1
                TraceColor = Color.Green
            Case 2
                TraceColor = Color.Blue
            Case Else
                TraceColor = Color.Black
        End Select

        Dim NewPen As Pen = New Pen(TraceColor, 1)

        Traces.AddTrace(New TraceCLS(Label, RegName, NewPen, Traces.Count, visible))
    End Sub

    ''' <summary>
    ''' CalcStats covers Yd(0) through Yd(x - 1), the samples written so far in the current sweep;
    ''' nothing is computed while the table is hidden.
    ''' </summary>
    Private Sub UpdateStats(ByVal x As Integer)
        If TLPstats.Visible Then
            Dim TraceName As String = lblName.Text
            Traces.Item(TraceName).CalcStats(x)
            lblAverage.Text = Traces.Item(TraceName).Average.ToString("0.000")
            lblPkPk.Text = Traces.Item(TraceName).PKPK.ToString("0.000")
            LbLRMS.Text = Traces.Item(TraceName).RMS.ToString("0.000")
        End If
    End Sub

    ''' <summary>
    ''' Rebuilds the whole picture: a new bitmap sized to PictureBox1, then the grid, then every
    ''' visible trace redrawn from its stored samples.
    ''' </summary>
    Public Sub NewBitMap()
        LBLGridSpacing.Text = Grid.HorizontalSpacingUnits.ToString

        lblPkPos.Text = Ymax
        lblPkNeg.Text = (-1 * Ymax)
        lblScale2.Text = Ymax.ToString

        ' The Graphics is released before the bitmap it draws on; both are replaced together so
        ' that BMG always targets the current BM.
        BMG.Dispose()
        BM.Dispose()
        BM = New Bitmap(PictureBox1.Width, PictureBox1.Height)
        BMG = Graphics.FromImage(BM)
        BMG.SmoothingMode = System.Drawing.Drawing2D.SmoothingMode.AntiAlias
        Dim MidHeight As Single = CType((PictureBox1.Height - 2) / 2, Single)
        Dim vertScale As Single = -1.0

        ' Moves the origin to mid-height and flips y, so data value 0 lies on the centre line,
        ' positive values go upward, and every y below is in pixels from the centre.
        BMG.TranslateTransform(0, MidHeight)
        BMG.ScaleTransform(1, vertScale)
        Dim PictureBoxWidth As Single = PictureBox1.Width

        Grid.HorizontalSpacingPixels = Grid.HorizontalSpacingUnits * (Me.Height / (2 * Ymax))

        If Grid.Visible Then
            Dim i As Integer
            ' Draws horizontal lines in pairs symmetric about zero, with i = 0 giving the centre
            ' line, until the next pair would pass the top and bottom edges.
            While Grid.HorizontalSpacingPixels * i < PictureBox1.Height / 2
                BMG.DrawLine(Grid.Pen, 0, Grid.HorizontalSpacingPixels * i, PictureBoxWidth, Grid.HorizontalSpacingPixels * i)
                BMG.DrawLine(Grid.Pen, 0, Grid.HorizontalSpacingPixels * -i, PictureBoxWidth, Grid.HorizontalSpacingPixels * -i)
                i += 1
            End While

            ' Draws vertical lines every VerticalSpacingPixels starting at x = 0; the test sits at
            ' the loop end, so the line at 0 is always drawn.
            Dim x As Single = 0
            Do
                Dim GridHeight As Integer = CInt(PictureBox1.Height / 2)
                BMG.DrawLine(Grid.Pen, x, -GridHeight, x, GridHeight)
                x += Grid.VerticalSpacingPixels
            Loop While x < PictureBox1.Width
        End If

        ' Uses the same pixels-per-unit factor as Plot, so the redraw lines up with the live plot.
        Dim f As Single = (Me.Height / (2 * Ymax))
        For Each t As TraceCLS In Traces
            If t.Visible Then
                For i As Integer = 0 To t.Yd.Count - 1
                    ' NaN marks a column not written since the last clear or wrap; columns are
                    ' filled left to right from 0, so the first NaN ends the stored data.
                    If Double.IsNaN(t.Yd(i)) Then Exit For
                    Dim ynew As Single = t.Yd(i) * f
                    Dim yprev As Single
                    ' The first sample has no predecessor, so its segment runs flat from x = -1.
                    If i > 0 Then
                        yprev = t.Yd(i - 1) * f
                    Else
                        yprev = ynew
                    End If

                    BMG.DrawLine(t.Pen, i - 1, yprev, i, ynew)
                Next i
            End If
        Next
        PictureBox1.Image = BM
    End Sub

    ''' <summary>
    ''' Works like NewBitMap but draws only the grid. With SetTraceXtoZero it also discards the
    ''' stored samples, and plotting restarts at the left edge.
    ''' </summary>
    Public Sub ClearBitMap(Optional ByVal SetTraceXtoZero As Boolean = False)
        LBLGridSpacing.Text = Grid.HorizontalSpacingUnits.ToString
        lblScale2.Text = Ymax.ToString

        BMG.Dispose()
        BM.Dispose()
        BM = New Bitmap(PictureBox1.Width, PictureBox1.Height)
        BMG = Graphics.FromImage(BM)
        BMG.SmoothingMode = System.Drawing.Drawing2D.SmoothingMode.AntiAlias

        Dim MidHeight As Single = CType((PictureBox1.Height - 2) / 2, Single)
        BMG.TranslateTransform(0, MidHeight)
        BMG.ScaleTransform(1, -1)
        Dim PictureBoxWidth As Single = PictureBox1.Width

        Grid.HorizontalSpacingPixels = Grid.HorizontalSpacingUnits * (Me.Height / (2 * Ymax))

        If Grid.Visible Then
            Dim i As Integer
            While Grid.HorizontalSpacingPixels * i < PictureBox1.Height / 2
                BMG.DrawLine(Grid.Pen, 0, Grid.HorizontalSpacingPixels * i, PictureBoxWidth, Grid.HorizontalSpacingPixels * i)
                BMG.DrawLine(Grid.Pen, 0, Grid.HorizontalSpacingPixels * -i, PictureBoxWidth, Grid.HorizontalSpacingPixels * -i)
                i += 1
            End While

            Dim x As Single = 0
            Do
                Dim GridHeight As Integer = CInt(PictureBox1.Height / 2)
                BMG.DrawLine(Grid.Pen, x, -GridHeight, x, GridHeight)
                x += Grid.VerticalSpacingPixels
            Loop While x < PictureBox1.Width
        End If

        PictureBox1.Image = BM

        If SetTraceXtoZero Then
            TracesClearYflyBackX()
        End If
    End Sub

    ''' <summary>
    ''' With every Yd entry set to NaN, NewBitMap draws no trace until new samples arrive.
    ''' </summary>
    Private Sub TracesClearYflyBackX()
        For Each t As TraceCLS In Traces
            For i = 0 To t.Yd.Count - 1
                t.Yd(i) = Double.NaN
            Next
        Next
        xCounter = 0
    End Sub

    Private Sub ckCursorLocation_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles ckCursorLocation.Click
        If ckCursorLocation.Checked Then
            lblCursorX.Visible = True
            lblCursorY.Visible = True
        Else
            lblCursorX.Visible = False
            lblCursorY.Visible = False
        End If
    End Sub

    ''' <summary>
    ''' y must hold one value per trace, with element t.Index feeding trace t. Each call stores the
    ''' sample, erases and redraws column xCounter, and then advances xCounter.
    ''' </summary>
    Public Sub Plot(ByVal y As IList(Of Double))
        Dim Fy As Single = (Me.Height / (2 * Ymax))
        For Each t As TraceCLS In Traces
            t.Yd(xCounter) = y(t.Index)
        Next

        Dim tmppen As New Pen(PictureBox1.BackColor, 1)
        ' The erase line reaches 6 px beyond the top and bottom edges, so the whole old column is
        ' covered.
        Dim ptmax As Single = (PictureBox1.Height / 2) + 6
        Dim ptmin As Single = (-1 * PictureBox1.Height / 2) - 6

        Dim ynew As Single
        Dim yprev As Single
        ' Painting column xCounter in the background colour removes the previous sweep's sample
        ' before the new one is drawn.
        BMG.DrawLine(tmppen, xCounter, ptmax, xCounter, ptmin)
        tmppen.Dispose()

        If Grid.Visible Then
            Dim HorizontalSpace As Single = Grid.HorizontalSpacingPixels
            ' Restores the zero line between the previous column and this one.
            BMG.DrawLine(Grid.Pen, xCounter - 1, 0, xCounter, 0)

            Dim i As Integer
            While Grid.HorizontalSpacingPixels * i < PictureBox1.Height / 2
                ' Redraws a one-pixel piece of each horizontal grid line at this column, because
                ' the erase line cut through them.
                BMG.DrawLine(Grid.Pen, xCounter, HorizontalSpace * i, xCounter + 1, HorizontalSpace * i)
                BMG.DrawLine(Grid.Pen, xCounter, HorizontalSpace * -i, xCounter + 1, HorizontalSpace * -i)
                i += 1
            End While

            ' Draws a full vertical grid line when the column is a multiple of
            ' VerticalSpacingPixels, for example columns 0, 50 and 100 with the default 50.
            If xCounter Mod Grid.VerticalSpacingPixels = 0 Then
                Dim GridHeight As Integer = (PictureBox1.Height / 2)
                BMG.DrawLine(Grid.Pen, xCounter, GridHeight, xCounter, -GridHeight)
            End If
        End If

        For Each t As TraceCLS In Traces
            If t.Visible Then
                ynew = t.Yd(xCounter) * Fy
                ' Column 0 has no left neighbour in Yd, so its segment is drawn flat.
                If xCounter > 0 Then
                    yprev = t.Yd(xCounter - 1) * Fy
                Else
                    yprev = ynew
                End If

                BMG.DrawLine(t.Pen, xCounter - 1, yprev, xCounter, ynew)
            End If
        Next

        ' With ContinuousStats set, the table follows every sample; otherwise it refreshes on
        ' wrap-around and on user clicks.
        If ContinuousStats AndAlso TLPstats.Visible Then UpdateStats(xCounter - 1)

        xCounter += 1

        ' Sweep width in columns; ScaleFactorX is 1.0, so this equals the picture width.
        Dim xmaxInt As Integer = CInt(PictureBox1.Width * ScaleFactorX)
        ' Wraps once the sweep has passed the right edge. Example: with width 300, after column
        ' 300 is written xCounter becomes 301, Yd(300) onward is set to NaN, and the next sample
        ' goes to column 0, while columns 0 to 299 keep the old sweep until each is overwritten.
        If xCounter > xmaxInt Then
            If TLPstats.Visible Then UpdateStats(xCounter - 1) 'Wrap the stats 
            For Each t As TraceCLS In Traces
                For j = xmaxInt To t.Yd.Count - 1
                    t.Yd(j) = Double.NaN
                Next
            Next
            xCounter = 0
        End If
        ' Reassigning Image makes the picture box show the updated bitmap.
        PictureBox1.Image = BM
    End Sub

    ''' <summary>
    ''' Holds grid appearance and spacing. HorizontalSpacingPixels is derived: PlotUC recomputes it
    ''' from HorizontalSpacingUnits and Ymax before each full redraw, so a value set directly lasts
    ''' only until then.
    ''' </summary>
    Public Class GridCLS
        Private _VerticalSpacingPixels As Single = 50
        Private _HorizontalSpacingPixels As Single
        Private _HorizontalSpacingUnits As Single = 10
        Private _LineWidth As Single
        Private _Color As Color
        Private _Pen As Pen
        Private _Counter As Single
        Private _Visible As Boolean = True

        Public Sub New()
            Color = Color.LightGray
            _Pen = New Pen(Color)
            LineWidth = 1
        End Sub

        Public Property Pen() As Pen
            Get
                Return _Pen
            End Get
            Set(ByVal value As Pen)
                _Pen = value
            End Set
        End Property


        ''' <summary>
        ''' Setting Color replaces Pen with a new pen of that colour.
        ''' </summary>
        Public Property Color() As Color
            Get
                Return _Color
            End Get
            Set(ByVal value As Color)
                _Color = value
                Pen = New Pen(_Color)
            End Set
        End Property

        Public Property Counter() As Single
            Get
                Return _Counter
            End Get
            Set(ByVal value As Single)
                _Counter = value
            End Set
        End Property

        Public Property LineWidth() As Single
            Get
                Return _LineWidth
            End Get
            Set(ByVal value As Single)
                _LineWidth = value
            End Set
        End Property

        Public Property Visible() As Boolean
            Get
                Return _Visible
            End Get
            Set(ByVal value As Boolean)
                _Visible = value
            End Set
        End Property

        ''' <summary>
        ''' Pixel gap between vertical grid lines, independent of Ymax; Plot also takes the column
        ''' Mod this value to decide where vertical lines fall.
        ''' </summary>
        Public Property VerticalSpacingPixels() As Single
            Get
                Return _VerticalSpacingPixels
            End Get
            Set(ByVal value As Single)
                _VerticalSpacingPixels = value
            End Set
        End Property

        Public Property HorizontalSpacingPixels() As Single
            Get
                Return _HorizontalSpacingPixels
            End Get
            Set(ByVal value As Single)
                _HorizontalSpacingPixels = value
            End Set
        End Property

        Public Property HorizontalSpacingUnits() As Single
            Get
                Return _HorizontalSpacingUnits
            End Get
            Set(ByVal value As Single)
                _HorizontalSpacingUnits = value
            End Set
        End Property

    End Class

    <DebuggerDisplay("{Label}")> _
    Public Class TraceCLS
        Private _Title As String
        Private _RegName As String
        Private _Index As Integer
        ''' <summary>
        ''' Declared with upper bound 2000, giving 2001 slots indexed by column; the constructor
        ''' fills every slot with NaN to mark it unwritten.
        ''' </summary>
        Public Yd(2000) As Double
        Private _Visible As Boolean
        Private _RMS As Double
        Private _Average As Double
        Private _PKPK As Double
        Private _Pen As Pen

        Public Sub New(ByVal Title As String, ByVal RegName As String, ByVal Pen As Pen, ByVal Index As Integer, Optional ByVal Visible As Boolean = True)
            _Visible = Visible
            _Title = Title
            _RegName = RegName
            _Pen = Pen
            _Index = Index

            For i = 0 To Yd.Count - 1
                Yd(i) = Double.NaN
            Next
        End Sub

        Public Property RegName() As String
            Get
                Return _RegName
            End Get
            Set(ByVal value As String)
                _RegName = value
            End Set
        End Property

        Public Property Label() As String
            Get
                Return _Title
            End Get
            Set(ByVal value As String)
                _Title = value
            End Set
        End Property

        Public Property Pen() As Pen
            Get
                Return _Pen
            End Get
            Set(ByVal value As Pen)
                _Pen = value
            End Set
        End Property

        Public Property Index() As Integer
            Get
                Return _Index
            End Get
            Set(ByVal value As Integer)
                _Index = value
            End Set
        End Property

        Public Property Visible() As Boolean
            Get
                Return _Visible
            End Get
            Set(ByVal value As Boolean)
                _Visible = value
            End Set
        End Property

        ''' <summary>
        ''' Returns the pen colour's name, for example "Red" for the first trace.
        ''' </summary>
        Public ReadOnly Property ColorString() As String
            Get
                Return Pen.Color.Name
            End Get
        End Property

        Public Property RMS() As Double
            Get
                Return _RMS
            End Get
            Set(ByVal value As Double)
                _RMS = value
            End Set
        End Property

        Public Property Average() As Double
            Get
                Return _Average
            End Get
            Set(ByVal value As Double)
                _Average = value
            End Set
        End Property

        Public Property PKPK() As Double
            Get
                Return _PKPK
            End Get
            Set(ByVal value As Double)
                _PKPK = value
            End Set
        End Property

        ''' <summary>
        ''' Computes stats over Yd(0) through Yd(LastX - 1); when LastX is 1 or less the earlier
        ''' values stay. Example: LastX 4 over 1, 3, -1, 5 gives average 2, PKPK 6, and a mean
        ''' absolute deviation of (1 + 1 + 3 + 3) / 4 = 2.
        ''' </summary>
        Public Sub CalcStats(ByVal LastX As Integer)
            Dim i As Integer
            Dim dTemp As Double
            Dim Sum As Double = 0
            ' Max and Min start from Yd(0), which is always inside the range that is scanned.
            Dim Max As Double = Yd(0)
            Dim Min As Double = Yd(0)
            Dim PKPK As Double = 0
            Dim Avg As Double = 0
            Dim ABSAVG As Double = 0

            LastX -= 1
            If LastX > 0 Then
                For i = 0 To LastX
                    dTemp = Yd(i)
                    Sum += dTemp
                    If Max < dTemp Then Max = dTemp
                    If Min > dTemp Then Min = dTemp
                Next i
                Avg = Sum / (LastX + 1)
                PKPK = Max - Min

                'Calc ABSAvg
                Sum = 0
                For i = 0 To LastX
                    Sum += Math.Abs(Yd(i) - Avg)
                Next
                ABSAVG = Sum / (LastX + 1)

                Average = Avg
                Me.PKPK = PKPK
                ' RMS is set to the mean absolute deviation from Avg computed above.
                RMS = ABSAVG
            End If
        End Sub
    End Class

    ''' <summary>
    ''' Keyed by Label through GetKeyForItem. Adding a duplicate label throws ArgumentException,
    ''' Item with an unknown label throws KeyNotFoundException, and changing a trace's Label after
    ''' adding it does not update its key.
    ''' </summary>
    Public Class TraceCollection
        Inherits KeyedCollection(Of String, TraceCLS)

        Public Sub New()
        End Sub

        Public Sub AddTrace(ByVal NewTrace As TraceCLS)
            Add(NewTrace)
        End Sub
        Protected Overrides Function GetKeyForItem(ByVal item As TraceCLS) As String
            Return item.Label
        End Function

        ''' <summary>
        ''' Looks the trace up by label and returns its list position, which equals Index for traces
        ''' added through PlotUC.AddTrace.
        ''' </summary>
        Public Function IndexOf(ByVal key As String) As Integer
            Return MyBase.IndexOf(Item(key))
        End Function

        Public Function IndexOf(ByVal Trace As TraceCLS) As Integer
            Return MyBase.IndexOf(Trace)
        End Function
    End Class

End Class
