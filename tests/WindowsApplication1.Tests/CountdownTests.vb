Public Class CountdownTests
    ' The next prayer, its countdown and the progress since the one before are worked out here
    ' from the shown times and the clock, and compared with what a tick of the window shows.
    <Fact>
    Sub NextPrayerIsRedWithItsCountdownMarkerAndProgress()
        Run(Sub()
                Dim main As Form1 = Start()
                Dim names() As String = {"Fajr", "Sunrise", "Zuhr", "Asr", "Maghrib", "Isha"}
                Dim captions() As Label = {main.Label2, main.Label3, main.Label4, main.Label5, main.Label6, main.Label7}
                Dim markers() As PictureBox = {main.PictureBox7, main.PictureBox2, main.PictureBox3, main.PictureBox4, main.PictureBox5, main.PictureBox6}
                Dim times() As Double = {main.Label8, main.Label9, main.Label10, main.Label11, main.Label12, main.Label13}.Select(Function(l) Date.ParseExact(l.Text, "hh:mm tt", Globalization.CultureInfo.InvariantCulture).TimeOfDay.TotalHours).ToArray()
                Dim minute As Date
                Do
                    minute = Date.Now
                    Pump(1200)
                Loop Until Date.Now.Minute = minute.Minute
                Dim now As Double = minute.Hour + minute.Minute / 60
                ' The nearest time still ahead is next (the later one on a tie); when all have passed,
                ' tomorrow's Fajr is, counted from Isha.
                Dim upcoming As Integer = -1
                For i As Integer = 0 To 5
                    If times(i) >= now AndAlso (upcoming = -1 OrElse times(i) <= times(upcoming)) Then upcoming = i
                Next
                Dim left As Double = If(upcoming = -1, 24 - now + times(0), times(Math.Max(upcoming, 0)) - now)
                upcoming = Math.Max(upcoming, 0)
                Dim before As Double = times((upcoming + 5) Mod 6)
                Dim span As Double = (times(upcoming) - before + 24) Mod 24

                Assert.Equal("to " & names(upcoming), main.Label22.Text)
                Dim minutes As Integer = CInt(Math.Round(left * 60))
                Assert.Contains(main.Label23.Text, {(minutes \ 60) & ":" & (minutes Mod 60).ToString("00"), (minutes \ 60) & " " & (minutes Mod 60).ToString("00")})
                For i As Integer = 0 To 5
                    Assert.Equal(If(i = upcoming, Color.Red, Color.Black), captions(i).ForeColor)
                    Assert.Equal(i = upcoming, markers(i).Visible)
                Next
                Dim since As Double = (now - before + 24) Mod 24
                Assert.InRange(main.ProgressBar1.Value, CInt(Math.Floor(since * 100 / span)), CInt(Math.Ceiling(since * 100 / span)))
            End Sub)
    End Sub
End Class
