' Runs a small always-on-top desktop clock that redraws four countdown rings (5-minute, 15-minute,
' 1-hour and 4-hour periods) each second and shows the current date and time. Load wires the mouse
' and menu handlers, applies the stored settings, draws once, then starts a one-second timer that
' repeats the draw. Colours, opacity, a summer-time flag and the window position live in
' My.Settings. SetConfig copies them onto the form and its context-menu items, and SaveConfig
' reads them back from those items, so in between the menu items hold the live settings.
Imports System.ComponentModel
Public Class MainWindow
#Region "変数"
    ''' <summary>
    ''' True only while SetConfig sets the opacity list, so the list's change handler does not save
    ''' settings in the middle of loading them.
    ''' </summary>
    Private _isChangeCode As Boolean = False
    ''' <summary>
    ''' Cursor position, in the pressed control's coordinates, at the last left-button press; the
    ''' drag handler moves the window by the offset from this point.
    ''' </summary>
    Private mousePoint As Point
#End Region

#Region "初期化"
    ''' <summary>
    ''' SetConfig must run before ShowCurrent because the rings take their colours from the menu
    ''' items that SetConfig fills. The timer interval is in milliseconds, so the display refreshes
    ''' once per second.
    ''' </summary>
    Private Sub MainWindow_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        AddHandle()
        SetConfig()
        ShowCurrent()
        Timer1.Interval = 1000
        Timer1.Start()
        Me.TopMost = True
    End Sub
#End Region

    ''' <summary>
    ''' Stores the window position so the next SetConfig reopens the window at the same place.
    ''' </summary>
    Private Sub MainWindow_Closing(sender As Object, e As CancelEventArgs) Handles Me.Closing
        My.Settings.StartPositionX = Me.Location.X
        My.Settings.StartPositionY = Me.Location.Y
        SaveConfig()
    End Sub

    Private Sub Timer1_Tick(sender As Object, e As EventArgs) Handles Timer1.Tick
        ShowCurrent()
    End Sub

    ''' <summary>
    ''' Applies the chosen opacity at once. It saves only for user changes, not while SetConfig is
    ''' selecting the stored value.
    ''' </summary>
    Private Sub TsmiOpacity_SelectedIndexChanged(sender As Object, e As EventArgs) Handles TsmiOpacity.SelectedIndexChanged
        Me.Opacity = GetOpacity()
        ContextMenuStrip1.Close()
        If _isChangeCode = False Then
            SaveConfig()
        End If
    End Sub

#Region "終了"
    Private Sub TsmiExit_Click(sender As Object, e As EventArgs) Handles TsmiExit.Click
        Me.Close()
    End Sub
#End Region

#Region "バージョン"
    ''' <summary>
    ''' A form shown with ShowDialog is not disposed when it closes, so it is disposed here
    ''' explicitly.
    ''' </summary>
    Private Sub TsmiVersion_Click(sender As Object, e As EventArgs) Handles TsmiVersion.Click
        Dim aboutWindow As VersionWindow = New VersionWindow
        aboutWindow.ShowDialog()
        aboutWindow.Dispose()
    End Sub
#End Region

#Region "ヘルプ"
    Private Sub TsmiHelp_Click(sender As Object, e As EventArgs) Handles TsmiHelp.Click
        ' UseShellExecute lets the shell open the address with its default handler instead of
        ' treating it as an executable.
        Dim ps As New ProcessStartInfo("https://software.example/freeware/fx-clock")
        ps.UseShellExecute = True
        Process.Start(ps)
    End Sub
#End Region

#Region "表示"
    ''' <summary>
    ''' Redraws every ring with its menu item's BackColor as the progress arc and ForeColor as the
    ''' background track, then refreshes the date and time labels.
    ''' </summary>
    Private Sub ShowCurrent()
        ' Reads the clock once, so the labels below all show the same moment.
        Dim Now As Date = DateAndTime.Now
        DrawCircle(PictureBox1, MODE_TYPE.M5, TsmiColor5M.BackColor, TsmiColor5M.ForeColor)
        DrawCircle(PictureBox2, MODE_TYPE.M15, TsmiColor15M.BackColor, TsmiColor15M.ForeColor)
        DrawCircle(PictureBox3, MODE_TYPE.H1, TsmiColor1H.BackColor, TsmiColor1H.ForeColor)
        DrawCircle(PictureBox4, MODE_TYPE.H4, TsmiColor4H.BackColor, TsmiColor4H.ForeColor)
        LabelYear.Text = Now.Year.ToString("0000")
        LabelMonth.Text = Now.Month.ToString("00")
        LabelDay.Text = Now.Day.ToString("00")
        LabelHour.Text = Now.Hour.ToString("00")
        LabelMinute.Text = Now.Minute.ToString("00")
        LabelSecond.Text = Now.Second.ToString("00")
    End Sub

    ''' <summary>
    ''' Builds a fresh bitmap showing how far the current period has run and how much of it is left,
    ''' then swaps it into the picture box. The arc fill is rate (elapsed fraction, 0 to under 1),
    ''' and remain ends as the seconds left in the period.
    ''' </summary>
    Private Sub DrawCircle(target As PictureBox, mode As MODE_TYPE, BorderColor As Color, DummyColor As Color)
        Dim bmp As New Bitmap(target.Width, target.Height)
        Dim rate As Double
        Dim remain As Integer, remainMinute As Integer
        Dim textHour As String = ""
        Dim textTime As String = ""
        Dim textTitle As String = ""
        Dim titleOffset As Integer = 0
        Dim g As Graphics
        Dim fontNormal As Font, fontLarge As Font, fontSmall As Font
        Dim penDummy As Pen, penBorder As Pen
        Dim brushFore As SolidBrush
        ' Reads the clock once, so the hour, minute and second below all come from the same moment.
        Dim Now As Date = DateAndTime.Now

        Select Case mode
            Case MODE_TYPE.M5
                ' Seconds elapsed in the current 5-minute block. Example at 10:07:30: 450 Mod 300
                ' = 150, rate 0.5, remain 150, text "02:30".
                remain = (Now.Minute * 60 + Now.Second) Mod 300
                rate = remain / 300
                remain = 300 - remain
                textHour = ""
                textTime = Format(Math.Floor(remain / 60), "00") & ":" & Format(remain Mod 60, "00")
                textTitle = "5M"
                titleOffset = 5
            Case MODE_TYPE.M15
                remain = (Now.Minute * 60 + Now.Second) Mod 900
                rate = remain / 900
                remain = 900 - remain
                textHour = ""
                textTime = Format(Math.Floor(remain / 60), "00") & ":" & Format(remain Mod 60, "00")
                textTitle = "15M"
                titleOffset = 0
            Case MODE_TYPE.H1
                remain = (Now.Minute * 60 + Now.Second) Mod 3600
                rate = remain / 3600
                remain = 3600 - remain
                textHour = ""
                textTime = Format(Math.Floor(remain / 60), "00") & ":" & Format(remain Mod 60, "00")
                textTitle = "1H"
                titleOffset = 5
            Case MODE_TYPE.H4
                ' With summer time checked, the 4-hour blocks start at hours 2, 6, 10, 14, 18 and
                ' 22. Hours 0 and 1 belong to the block that began at 22 the day before, hence the
                ' +2.
                If TsmiTime1.Checked Then
                    Select Case Now.Hour
                        Case 0 To 1
                            remain = (Now.Hour + 2) * 60 * 60 + Now.Minute * 60 + Now.Second
                        Case 2 To 5
                            remain = (Now.Hour - 2) * 60 * 60 + Now.Minute * 60 + Now.Second
                        Case 6 To 9
                            remain = (Now.Hour - 6) * 60 * 60 + Now.Minute * 60 + Now.Second
                        Case 10 To 13
                            remain = (Now.Hour - 10) * 60 * 60 + Now.Minute * 60 + Now.Second
                        Case 14 To 17
                            remain = (Now.Hour - 14) * 60 * 60 + Now.Minute * 60 + Now.Second
                        Case 18 To 21
                            remain = (Now.Hour - 18) * 60 * 60 + Now.Minute * 60 + Now.Second
                        Case 22 To 23
                            remain = (Now.Hour - 22) * 60 * 60 + Now.Minute * 60 + Now.Second
                        Case Else
                            remain = 0
                    End Select
                Else
                    ' Without summer time, the blocks start at hours 3, 7, 11, 15, 19 and 23.
                    ' Hours 0 to 2 belong to the block that began at 23, hence the +1.
                    Select Case Now.Hour
                        Case 0 To 2
                            remain = (Now.Hour + 1) * 60 * 60 + Now.Minute * 60 + Now.Second
                        Case 3 To 6
                            remain = (Now.Hour - 3) * 60 * 60 + Now.Minute * 60 + Now.Second
                        Case 7 To 10
                            remain = (Now.Hour - 7) * 60 * 60 + Now.Minute * 60 + Now.Second
                        Case 11 To 14
                            remain = (Now.Hour - 11) * 60 * 60 + Now.Minute * 60 + Now.Second
                        Case 15 To 18
                            remain = (Now.Hour - 15) * 60 * 60 + Now.Minute * 60 + Now.Second
                        Case 19 To 22
                            remain = (Now.Hour - 19) * 60 * 60 + Now.Minute * 60 + Now.Second
                        Case 23
                            remain = (Now.Hour - 23) * 60 * 60 + Now.Minute * 60 + Now.Second
                        Case Else
                            remain = 0
                    End Select
                End If
                ' 14400 is four hours in seconds. Example with summer time at 03:15:00: elapsed
                ' 4500, rate 0.3125, remain 9900, giving "2h" and then 9900 - 7200 = 2700 seconds,
                ' or "45:00".
                rate = remain / 14400
                remain = 14400 - remain
                textHour = Format(Math.Floor(remain / 60 / 60), "0") & "h"
                ' Strips the whole hours so the minutes:seconds text covers only the part below
                ' one hour.
                remainMinute = remain - CInt(Math.Floor(remain / 60 / 60) * 60 * 60)
                textTime = Format(Math.Floor(remainMinute / 60), "00") & ":" & Format(remainMinute Mod 60, "00")
                textTitle = "4H"
                titleOffset = 5
        End Select

        g = Graphics.FromImage(bmp)
        g.SmoothingMode = Drawing2D.SmoothingMode.AntiAlias
        fontNormal = New Font(Me.Font.Name, 9, FontStyle.Bold)
        fontLarge = New Font(Me.Font.Name, 20, FontStyle.Bold)
        fontSmall = New Font(Me.Font.Name, 8, FontStyle.Bold)
        brushFore = New SolidBrush(Me.ForeColor)
        penDummy = New Pen(DummyColor, 10)
        ' Draws the full track first so the progress arc lies over it. Both arcs start at -60
        ' degrees and sweep clockwise at most 300, which leaves a 60-degree gap at the top where
        ' the title goes.
        g.DrawArc(penDummy, 10, 10, 60, 60, -60, 300)
        penBorder = New Pen(BorderColor, 10)
        ' Example: a rate of 0.5 sweeps 150 degrees.
        g.DrawArc(penBorder, 10, 10, 60, 60, -60, CInt(300 * rate))
        g.TextRenderingHint = Drawing.Text.TextRenderingHint.AntiAlias
        ' In the last nine seconds of any period, a single large digit replaces the normal text.
        ' remain counts seconds in every mode, so this applies to the 4-hour ring too.
        If remain < 10 Then
            g.DrawString(remain.ToString(), fontLarge, brushFore, 27, 23)
        Else
            g.DrawString(textHour, fontNormal, brushFore, 30, 20)
            g.DrawString(textTime, fontNormal, brushFore, 20, 37)
        End If
        ' titleOffset nudges the shorter titles right so they sit roughly centred over the gap.
        g.DrawString(textTitle, fontSmall, brushFore, 26 + titleOffset, 4)
        g.Dispose()
        fontNormal.Dispose()
        fontLarge.Dispose()
        fontSmall.Dispose()
        penDummy.Dispose()
        penBorder.Dispose()
        brushFore.Dispose()
        ' Releases the bitmap of the previous draw once the new one is shown.
        Dim previous As Image = target.Image
        target.Image = bmp
        If previous IsNot Nothing Then
            previous.Dispose()
        End If
    End Sub
#End Region

#Region "イベント"
    ''' <summary>
    ''' Hooks only the form's direct children. A right press anywhere on them opens the menu, and a
    ''' left press or drag moves the window.
    ''' </summary>
    Private Sub AddHandle()
        AddHandler Me.MouseDown, AddressOf Window_MouseDown
        For Each ctrl As Control In Me.Controls
            AddHandler ctrl.MouseDown, AddressOf Window_MouseDown
        Next
        AddHandler TsmiTime1.Click, AddressOf TsmiTime_Click
        AddHandler TsmiColorBack.Click, AddressOf TsmiColor_Click
        AddHandler TsmiColorFore.Click, AddressOf TsmiColor_Click
        AddHandler TsmiColorChart.Click, AddressOf TsmiColor_Click
        AddHandler TsmiColor5M.Click, AddressOf TsmiColor_Click
        AddHandler TsmiColor15M.Click, AddressOf TsmiColor_Click
        AddHandler TsmiColor1H.Click, AddressOf TsmiColor_Click
        AddHandler TsmiColor4H.Click, AddressOf TsmiColor_Click

        AddHandler Me.MouseDown, AddressOf Control_MouseDown
        AddHandler Me.MouseMove, AddressOf Control_MouseMove
        For Each ctrl As Control In Me.Controls
            AddHandler ctrl.MouseDown, AddressOf Control_MouseDown
            AddHandler ctrl.MouseMove, AddressOf Control_MouseMove
        Next
    End Sub

    ''' <summary>
    ''' Shows the menu at the screen cursor position, because e holds coordinates of whichever
    ''' control was clicked.
    ''' </summary>
    Private Sub Window_MouseDown(sender As Object, e As MouseEventArgs)
        If e.Button = MouseButtons.Right Then
            ContextMenuStrip1.Show(Cursor.Position)
        End If
    End Sub

    ''' <summary>
    ''' Toggles the summer-time item and saves at once. The next timer tick redraws the 4-hour ring
    ''' with the other block boundaries.
    ''' </summary>
    Private Sub TsmiTime_Click(sender As Object, e As EventArgs)
        Dim item As ToolStripMenuItem = CType(sender, ToolStripMenuItem)
        item.Checked = Not item.Checked
        SaveConfig()
    End Sub

    ''' <summary>
    ''' Every colour item keeps its colour in its own BackColor. The dialog opens on that colour and
    ''' offers all seven current colours as custom swatches.
    ''' </summary>
    Private Sub TsmiColor_Click(sender As Object, e As EventArgs)
        Dim item As ToolStripMenuItem = CType(sender, ToolStripMenuItem)
        Dim dialog As New ColorDialog
        dialog.Color = item.BackColor
        dialog.AllowFullOpen = True
        dialog.SolidColorOnly = True
        ' CustomColors expects integers in 0xBBGGRR order, which convertRGBtoInteger produces.
        dialog.CustomColors = New Integer() {convertRGBtoInteger(TsmiColorBack.BackColor), convertRGBtoInteger(TsmiColorFore.BackColor), convertRGBtoInteger(TsmiColorChart.BackColor), convertRGBtoInteger(TsmiColor5M.BackColor), convertRGBtoInteger(TsmiColor15M.BackColor), convertRGBtoInteger(TsmiColor1H.BackColor), convertRGBtoInteger(TsmiColor4H.BackColor)}
        If dialog.ShowDialog() = DialogResult.OK Then
            item.BackColor = dialog.Color
            ' Dispatches on Name rather than the object so one handler serves all seven items.
            Select Case item.Name
                Case TsmiColor5M.Name
                    My.Settings.ColorChart5M = convertRGBtoHTML(item.BackColor)
                Case TsmiColor15M.Name
                    My.Settings.ColorChart15M = convertRGBtoHTML(item.BackColor)
                Case TsmiColor1H.Name
                    My.Settings.ColorChart1H = convertRGBtoHTML(item.BackColor)
                Case TsmiColor4H.Name
                    My.Settings.ColorChart4H = convertRGBtoHTML(item.BackColor)
                Case TsmiColorBack.Name
                    My.Settings.ColorBack = convertRGBtoHTML(item.BackColor)
                Case TsmiColorFore.Name
                    My.Settings.ColorFore = convertRGBtoHTML(item.BackColor)
                Case TsmiColorChart.Name
                    My.Settings.ColorChart = convertRGBtoHTML(item.BackColor)
            End Select
            ' SaveConfig rewrites every setting from the menu items. SetConfig then recomputes the
            ' colours derived from them, such as the form colours and item foregrounds, and
            ' ShowCurrent repaints without waiting for the next tick.
            SaveConfig()
            SetConfig()
            ShowCurrent()
        End If
    End Sub

    Private Sub Control_MouseDown(sender As Object, e As MouseEventArgs)
        ' Masks the button flags so the test holds when the left button is held together with
        ' another.
        If (e.Button And MouseButtons.Left) = MouseButtons.Left Then
            mousePoint = New Point(e.X, e.Y)
        End If
    End Sub

    Private Sub Control_MouseMove(sender As Object, e As MouseEventArgs)
        If (e.Button And MouseButtons.Left) = MouseButtons.Left Then
            ' Shifts the window by how far the cursor moved since the press. The press point stays
            ' fixed relative to the control, so the window follows the cursor.
            Me.Location = New Point(Me.Location.X + e.X - mousePoint.X, Me.Location.Y + e.Y - mousePoint.Y)
        End If
    End Sub
#End Region

#Region "設定"
    ''' <summary>
    ''' Reads every setting back from the menu items and form, and persists it with
    ''' My.Settings.Save.
    ''' </summary>
    Private Sub SaveConfig()
        My.Settings.SummerTime = TsmiTime1.Checked
        ' Extracts the number from the selected opacity entry, for example 30 from the "30%"
        ' entry.
        My.Settings.WindowOpacity = CInt(Replace(Replace(TsmiOpacity.Text, "透明度:", ""), "%", ""))
        My.Settings.ColorChart5M = convertRGBtoHTML(TsmiColor5M.BackColor)
        My.Settings.ColorChart15M = convertRGBtoHTML(TsmiColor15M.BackColor)
        My.Settings.ColorChart1H = convertRGBtoHTML(TsmiColor1H.BackColor)
        My.Settings.ColorChart4H = convertRGBtoHTML(TsmiColor4H.BackColor)
        My.Settings.ColorBack = convertRGBtoHTML(TsmiColorBack.BackColor)
        My.Settings.ColorFore = convertRGBtoHTML(TsmiColorFore.BackColor)
        My.Settings.ColorChart = convertRGBtoHTML(TsmiColorChart.BackColor)
        My.Settings.StartPositionX = Me.Location.X
        My.Settings.StartPositionY = Me.Location.Y
        My.Settings.Save()
    End Sub

    ''' <summary>
    ''' Rebuilds the opacity list as ten entries, 0% to 90% in steps of 10. It selects the stored
    ''' value, or the first entry (fully opaque) if no entry matches.
    ''' </summary>
    Private Sub SetConfig()
        Me.Location = New Point(My.Settings.StartPositionX, My.Settings.StartPositionY)
        TsmiOpacity.Items.Clear()
        Dim index As Integer
        For i As Integer = 0 To 90 Step 10
            TsmiOpacity.Items.Add("透明度:" & i.ToString("0") & "%")
        Next
        index = TsmiOpacity.FindString("透明度:" & My.Settings.WindowOpacity.ToString("0") & "%")
        If index < 0 Then
            index = 0
        End If
        ' Selecting the index raises SelectedIndexChanged. Without the flag, that handler would
        ' save while the colour items still hold their old values and overwrite the stored
        ' colours.
        _isChangeCode = True
        TsmiOpacity.SelectedIndex = index
        Me.Opacity = GetOpacity()
        _isChangeCode = False

        TsmiTime1.Checked = My.Settings.SummerTime
        ' Each swatch item is drawn in its colour with a contrasting foreground, so the back and
        ' fore items swap the two colours.
        TsmiColorBack.BackColor = convertHTMLtoRGB(My.Settings.ColorBack)
        TsmiColorBack.ForeColor = convertHTMLtoRGB(My.Settings.ColorFore)
        TsmiColorFore.BackColor = convertHTMLtoRGB(My.Settings.ColorFore)
        TsmiColorFore.ForeColor = convertHTMLtoRGB(My.Settings.ColorBack)
        BackColor = convertHTMLtoRGB(My.Settings.ColorBack)
        Me.ForeColor = convertHTMLtoRGB(My.Settings.ColorFore)
        TsmiColorChart.BackColor = convertHTMLtoRGB(My.Settings.ColorChart)
        TsmiColorChart.ForeColor = BackColor
        TsmiColor5M.BackColor = convertHTMLtoRGB(My.Settings.ColorChart5M)
        TsmiColor15M.BackColor = convertHTMLtoRGB(My.Settings.ColorChart15M)
        TsmiColor1H.BackColor = convertHTMLtoRGB(My.Settings.ColorChart1H)
        TsmiColor4H.BackColor = convertHTMLtoRGB(My.Settings.ColorChart4H)
        ' The 5M to 4H items use the chart colour as ForeColor, and ShowCurrent passes it to
        ' DrawCircle as the ring track colour.
        TsmiColor5M.ForeColor = convertHTMLtoRGB(My.Settings.ColorChart)
        TsmiColor15M.ForeColor = convertHTMLtoRGB(My.Settings.ColorChart)
        TsmiColor1H.ForeColor = convertHTMLtoRGB(My.Settings.ColorChart)
        TsmiColor4H.ForeColor = convertHTMLtoRGB(My.Settings.ColorChart)
        ' Child labels get the foreground colour explicitly so the date and time text follows the
        ' chosen colour.
        For Each ctrl As Control In Me.Controls
            ctrl.ForeColor = Me.ForeColor
        Next
    End Sub

    ''' <summary>
    ''' Converts the selected transparency percent to Form.Opacity, for example 30% gives 1 - 0.3 =
    ''' 0.7.
    ''' </summary>
    Private Function GetOpacity() As Double
        Return 1 - CSng(Replace(Replace(TsmiOpacity.Text, "透明度:", ""), "%", "")) / 100
    End Function
#End Region

#Region "色変換"
    ''' <summary>
    ''' Produces "#RRGGBB" with two upper-case hex digits per channel, for example red gives
    ''' "#FF0000".
    ''' </summary>
    Private Function convertRGBtoHTML(value As Color) As String
        Return "#" & value.R.ToString("X2") & value.G.ToString("X2") & value.B.ToString("X2")
    End Function

    ''' <summary>
    ''' Reorders the HTML form into a VB hex literal in blue-green-red order. "#FF0000" becomes
    ''' "&amp;hFF0000", and taking "&amp;h" plus pairs 7, 5 and 3 gives "&amp;h0000FF", or 255.
    ''' </summary>
    Private Function convertRGBtoInteger(value As Color) As Integer
        Dim text As String = convertRGBtoHTML(value)
        text = Replace(text, "#", "&h")
        text = Mid(text, 1, 2) & Mid(text, 7, 2) & Mid(text, 5, 2) & Mid(text, 3, 2)
        Return CInt(text)
    End Function

    Private Function convertHTMLtoRGB(value As String) As Color
        ' A value made only of hex digits, such as "FF336699", parses as a hex literal and is
        ' reduced to its last six digits with a "#" in front. A value already starting with "#"
        ' fails that test and goes straight to FromHtml.
        If IsNumeric("&H" & value) Then
            value = "#" & Strings.Right(value, 6)
        End If
        Return ColorTranslator.FromHtml(value)
    End Function
#End Region

    ''' <summary>
    ''' Selects which period DrawCircle counts down.
    ''' </summary>
    Public Enum MODE_TYPE As Integer
        M5 = 0
        M15 = 1
        H1 = 2
        H4 = 3
    End Enum

End Class
