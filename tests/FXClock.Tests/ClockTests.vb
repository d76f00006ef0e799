Imports System.Reflection

''' <summary>
''' Uses the clock as the program joins it: each window is created and shown as My.Forms does, so
''' its Load handler reads My.Settings, and its menu items are clicked. Every test starts from the
''' default settings.
''' </summary>
Public Class ClockTests
    Implements IDisposable

    ''' <summary>
    ''' Hours at which the four-hour ring restarts while summer time is off. Elapsed4H measures from
    ''' the latest of these at or before the current hour.
    ''' </summary>
    Private ReadOnly OffBoundaries As Integer() = {3, 7, 11, 15, 19, 23}
    ''' <summary>
    ''' The same boundaries one hour earlier, which the ring follows once the summer time item is
    ''' checked.
    ''' </summary>
    Private ReadOnly SummerBoundaries As Integer() = {2, 6, 10, 14, 18, 22}

    Public Sub New()
        ' xUnit builds a new instance for every test, so this reset runs before each one. A value
        ' saved by one test therefore cannot reach the next.
        FXClock.My.Settings.Reset()
    End Sub

    Public Sub Dispose() Implements IDisposable.Dispose
        ' The forms are copied to an array first, because closing a form removes it from OpenForms
        ' while the loop would still be enumerating it.
        For Each form As Form In Application.OpenForms.Cast(Of Form).ToArray()
            form.Close()
        Next
    End Sub

    <Fact>
    Public Sub StartTakesPositionOpacityAndColorsFromTheSettings()
        FXClock.My.Settings.StartPositionX = 150
        FXClock.My.Settings.StartPositionY = 60
        ' The stored value counts transparency in percent: 20 gives an Opacity of 1 - 0.20 = 0.8,
        ' which is what the assertion below expects.
        FXClock.My.Settings.WindowOpacity = 20
        FXClock.My.Settings.ColorBack = "#102030"
        FXClock.My.Settings.ColorFore = "#E0D0C0"
        Dim window As MainWindow = Open()
        Assert.Equal(New Point(150, 60), window.Location)
        Assert.Equal(0.8, window.Opacity, 2)
        Assert.Equal(Color.FromArgb(&H10, &H20, &H30).ToArgb(), window.BackColor.ToArgb())
        Assert.Equal(Color.FromArgb(&HE0, &HD0, &HC0).ToArgb(), window.LabelHour.ForeColor.ToArgb())
    End Sub

    <Fact>
    Public Sub ClockFaceShowsTheDateAndTime()
        Dim window As MainWindow = Open()
        ' NextTick returns a time within the same clock second that the redraw read, so the
        ' strings built from it can be compared exactly.
        Dim time As DateTime = NextTick(window)
        Dim shown As String = String.Join(" ", window.LabelYear.Text, window.LabelMonth.Text, window.LabelDay.Text,
                                          window.LabelHour.Text, window.LabelMinute.Text, window.LabelSecond.Text)
        Assert.Equal(time.ToString("yyyy MM dd HH mm ss"), shown)
    End Sub

    <Fact>
    Public Sub RingsShowTheElapsedPartOfEachPeriod()
        Dim window As MainWindow = Open()
        Dim time As DateTime = NextTick(window)
        ' For example, at 12:34:56 this gives 34*60+56 = 2096 seconds. The five-minute ring then
        ' expects 2096 Mod 300 = 296, which is almost a full ring.
        Dim secondsInHour As Integer = time.Minute * 60 + time.Second
        AssertRing(window.PictureBox1, secondsInHour Mod 300, 300, FXClock.My.Settings.ColorChart5M)
        AssertRing(window.PictureBox2, secondsInHour Mod 900, 900, FXClock.My.Settings.ColorChart15M)
        AssertRing(window.PictureBox3, secondsInHour, 3600, FXClock.My.Settings.ColorChart1H)
        ' For example, at 02:10:00 no off boundary is at or before hour 2, so the last boundary is
        ' 23-24 = -1. Elapsed is then 3*3600+600 = 11400 of 14400.
        AssertRing(window.PictureBox4, Elapsed4H(time, OffBoundaries), 14400, FXClock.My.Settings.ColorChart4H)
    End Sub

    <Fact>
    Public Sub SummerTimeIsCheckedSavedAndMovesThe4HBoundaries()
        Dim window As MainWindow = Open()
        ' Reload below throws away the values held in memory and reads the stored ones. The
        ' Checked state must therefore have been saved by the click, not just set.
        window.TsmiTime1.PerformClick()
        Assert.True(window.TsmiTime1.Checked)
        FXClock.My.Settings.Reload()
        Assert.True(FXClock.My.Settings.SummerTime)
        Dim time As DateTime = NextTick(window)
        AssertRing(window.PictureBox4, Elapsed4H(time, SummerBoundaries), 14400, FXClock.My.Settings.ColorChart4H)
    End Sub

    <Fact>
    Public Sub OpacityItemSetsTheWindowAndIsSaved()
        Dim window As MainWindow = Open()
        ' Setting the index alone must apply and save the opacity. Index 5 is expected to mean 50
        ' %.
        window.TsmiOpacity.SelectedIndex = 5
        Assert.Equal(0.5, window.Opacity, 2)
        FXClock.My.Settings.Reload()
        Assert.Equal(50, FXClock.My.Settings.WindowOpacity)
    End Sub

    <Fact>
    Public Sub ColorPickedWithOkIsAppliedAndSavedAndCancelChangesNothing()
        Dim window As MainWindow = Open()
        Dim picked As Color
        ' The click opens the dialog modally. The timer tick runs inside that modal loop and
        ' answers the dialog, so PerformClick returns only after Cancel.
        WhenDialogOpens(Sub(dialog) PickSwatch(dialog, "Cancel"))
        window.TsmiColorBack.PerformClick()
        ' Black is the default background. After Cancel, both the window and the stored value must
        ' still hold it.
        Assert.Equal(Color.Black.ToArgb(), window.BackColor.ToArgb())
        Assert.Equal("#000000", FXClock.My.Settings.ColorBack)

        ' The lambda assigns picked while the dialog is still open, before PerformClick returns,
        ' so it is set when the asserts run.
        WhenDialogOpens(Sub(dialog) picked = PickSwatch(dialog, "OK"))
        window.TsmiColorBack.PerformClick()
        Assert.Equal(picked.ToArgb(), window.BackColor.ToArgb())
        FXClock.My.Settings.Reload()
        Assert.Equal(picked.ToArgb(), ColorTranslator.FromHtml(FXClock.My.Settings.ColorBack).ToArgb())
    End Sub

    <Fact>
    Public Sub RightPressOpensTheMenuAndLeftDragMovesTheWindow()
        Dim window As MainWindow = Open()
        ' Right-press is tried on the form and on a label over it, because each must open the menu
        ' on its own.
        For Each target As Control In {window, window.LabelYear}
            Mouse(target, "OnMouseDown", MouseButtons.Right, 5, 5)
            Assert.True(window.ContextMenuStrip1.Visible)
            window.ContextMenuStrip1.Close()
        Next
        Dim start As Point = window.Location
        Mouse(window.LabelYear, "OnMouseDown", MouseButtons.Left, 10, 10)
        Mouse(window.LabelYear, "OnMouseMove", MouseButtons.Left, 25, 40)
        ' The press lands at (10,10) and the move at (25,40). The window must shift by the
        ' difference, (15,30), whatever its starting position.
        Assert.Equal(New Point(start.X + 15, start.Y + 30), window.Location)
    End Sub

    <Fact>
    Public Sub VersionWindowShowsTheVersionAndOkClosesIt()
        Dim window As MainWindow = Open()
        Dim shown As String = Nothing
        ' The label is read while the modal window is still open. ButtonClose then ends it, which
        ' lets PerformClick on the menu item return.
        WhenDialogOpens(Sub(dialog)
                            Dim about As VersionWindow = CType(dialog, VersionWindow)
                            shown = about.VersionLabel.Text
                            about.ButtonClose.PerformClick()
                        End Sub)
        window.TsmiVersion.PerformClick()
        Assert.Equal("Ver : " & GetType(MainWindow).Assembly.GetName().Version.ToString(), shown)
        Assert.Empty(Application.OpenForms.OfType(Of VersionWindow)())
    End Sub

    <Fact>
    Public Sub ExitSavesPositionAndSettingsForTheNextStart()
        Dim window As MainWindow = Open()
        window.TsmiTime1.PerformClick()
        ' The location is set directly, without any save, so only the Exit item can have stored
        ' it.
        window.Location = New Point(120, 80)
        window.TsmiExit.PerformClick()
        Assert.True(window.IsDisposed)
        FXClock.My.Settings.Reload()
        Dim again As MainWindow = Open()
        Assert.Equal(New Point(120, 80), again.Location)
        Assert.True(again.TsmiTime1.Checked)
    End Sub

    <Fact>
    Public Sub StoredValuesOutsideTheMenuFormatsAreStillRead()
        ' An opacity that no item offers falls back to 0 %, and a bare hex color keeps its last
        ' six digits.
        FXClock.My.Settings.WindowOpacity = 35
        ' This value has eight digits and no leading "#". Only its last six, 112233, should decide
        ' the color.
        FXClock.My.Settings.ColorBack = "FF112233"
        Dim window As MainWindow = Open()
        Assert.Equal(0, window.TsmiOpacity.SelectedIndex)
        Assert.Equal(1.0, window.Opacity, 2)
        Assert.Equal(Color.FromArgb(&H11, &H22, &H33).ToArgb(), window.BackColor.ToArgb())
    End Sub

    Private Function Open() As MainWindow
        ' Show keeps the test running without a modal loop. DoEvents then runs the queued messages
        ' before the test looks at the window.
        Dim window As New MainWindow()
        window.Show()
        Application.DoEvents()
        Return window
    End Function

    ''' <summary>
    ''' Pumps messages until the window's timer redraws it within one clock second, and returns
    ''' that time, so that what a test expects comes from the clock that the drawing read.
    ''' </summary>
    Private Function NextTick(window As MainWindow) As DateTime
        ' A redraw is detected by PictureBox1 receiving a new Image object, compared by reference
        ' rather than by pixels.
        Dim last As Image = window.PictureBox1.Image
        Dim deadline As DateTime = Now.AddSeconds(10)
        Do While Now < deadline
            Dim before As DateTime = Now
            Application.DoEvents()
            Dim after As DateTime = Now
            If window.PictureBox1.Image IsNot last Then
                ' If the second changed during DoEvents, the redraw may have read either second,
                ' so it is skipped. For example, 12:00:00.990 before and 12:00:01.005 after give
                ' different quotients, so the loop waits for the next redraw.
                If before.Ticks \ TimeSpan.TicksPerSecond = after.Ticks \ TimeSpan.TicksPerSecond Then Return after
                last = window.PictureBox1.Image
            End If
            Threading.Thread.Sleep(10)
        Loop
        Throw New TimeoutException("The clock was not redrawn.")
    End Function

    ''' <summary>Seconds since the last of the boundary hours, which may be the day before.</summary>
    Private Function Elapsed4H(time As DateTime, boundaries As Integer()) As Integer
        ' Without a boundary at or before the current hour, the last one from the previous day is
        ' used. For example, 01:30:00 with summer boundaries gives 22-24 = -2, and (1+2)*3600+1800
        ' = 12600.
        Dim last As Integer = boundaries.Where(Function(hour) hour <= time.Hour).DefaultIfEmpty(boundaries.Last() - 24).Max()
        Return (time.Hour - last) * 3600 + time.Minute * 60 + time.Second
    End Function

    ''' <summary>
    ''' Checks the ring's pixels on either side of where its elapsed arc should end. The track
    ''' starts at -60 degrees and sweeps 300 degrees on a circle of radius 30 around (40, 40).
    ''' </summary>
    Private Sub AssertRing(box As PictureBox, elapsed As Integer, period As Integer, fill As String)
        Dim image As Bitmap = CType(box.Image, Bitmap)
        ' This is the arc in degrees. For example, 150 of 300 seconds gives 150 degrees.
        Dim sweep As Double = 300 * elapsed / period
        ' The pixel 8 degrees inside the arc must be the fill color. This check is skipped when
        ' that point would fall before the start of the track.
        If sweep > 10 Then Assert.Equal(ColorTranslator.FromHtml(fill).ToArgb(), PixelAt(image, sweep - 8).ToArgb())
        ' The pixel 8 degrees past the end must be the track color. This check is skipped when
        ' that point would lie beyond the track's 300 degrees.
        If sweep < 290 Then Assert.Equal(ColorTranslator.FromHtml(FXClock.My.Settings.ColorChart).ToArgb(), PixelAt(image, sweep + 8).ToArgb())
    End Sub

    Private Function PixelAt(image As Bitmap, sweep As Double) As Color
        ' Subtracting 60 puts a sweep of zero at -60 degrees. Because image y grows downward,
        ' growing angles turn clockwise on screen. For example, a sweep of 60 degrees reads pixel
        ' (70,40).
        Dim angle As Double = (sweep - 60) * Math.PI / 180
        Return image.GetPixel(CInt(40 + 30 * Math.Cos(angle)), CInt(40 + 30 * Math.Sin(angle)))
    End Function

    ''' <summary>Answers the next modal window from a timer, as a person would once it is open.</summary>
    Private Sub WhenDialogOpens(answer As Action(Of Form))
        ' The timer polls every 200 ms until a form other than MainWindow is open. It stops before
        ' answering, so each call answers only one dialog.
        Dim timer As New Timer() With {.Interval = 200}
        AddHandler timer.Tick, Sub()
                                   Dim dialog As Form = Application.OpenForms.Cast(Of Form).FirstOrDefault(Function(form) TypeOf form IsNot MainWindow)
                                   If dialog Is Nothing Then Return
                                   timer.Stop()
                                   answer(dialog)
                               End Sub
        timer.Start()
    End Sub

    ''' <summary>Clicks the first swatch of a color other than grey, then the named button.</summary>
    Private Function PickSwatch(dialog As Form, buttonText As String) As Color
        ' The color dialog's swatches are found by their type name. Saturation above zero rules
        ' out black, white and greys, so the pick differs from the default black.
        Dim swatch As Control = AllControls(dialog).First(Function(control) control.GetType().Name = "SmallColorControl" AndAlso SwatchColor(control).GetSaturation() > 0)
        ' OnClick is protected, so it is invoked by reflection to act like a real click on the
        ' swatch.
        GetType(Control).GetMethod("OnClick", BindingFlags.NonPublic Or BindingFlags.Instance).Invoke(swatch, {EventArgs.Empty})
        AllControls(dialog).OfType(Of Button)().First(Function(button) button.Text = buttonText).PerformClick()
        ' The dialog keeps its custom colors without alpha; what it hands back is opaque.
        Return Color.FromArgb(255, SwatchColor(swatch))
    End Function

    Private Function SwatchColor(swatch As Control) As Color
        ' The swatch's color is read from InternalColor by reflection.
        Return CType(swatch.GetType().GetProperty("InternalColor").GetValue(swatch), Color)
    End Function

    Private Function AllControls(parent As Control) As IEnumerable(Of Control)
        ' The controls are walked depth-first, each child before its own children, through every
        ' level of nesting.
        Return parent.Controls.Cast(Of Control).SelectMany(Function(child) {child}.Concat(AllControls(child)))
    End Function

    Private Sub Mouse(target As Control, handler As String, button As MouseButtons, x As Integer, y As Integer)
        ' This invokes the protected handler with a single click and no wheel delta, which raises
        ' the control's event as a real mouse action would.
        GetType(Control).GetMethod(handler, BindingFlags.NonPublic Or BindingFlags.Instance).Invoke(target, {New MouseEventArgs(button, 1, x, y, 0)})
    End Sub
End Class
