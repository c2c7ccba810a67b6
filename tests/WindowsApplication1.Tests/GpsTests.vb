''' <summary>
''' Drives the GPS window from the main window. Each test opens it through list entry 1, puts NMEA
''' text straight into its TextBox1 as the port reading would, and presses Button3 to apply it. The
''' tests then check the position, altitude and GMT entry that reach Form1 and the message boxes
''' shown. They also cover how a port that cannot be opened, and closing the window, leave both
''' windows.
''' </summary>
Public Class GpsTests
    ' A GGA and an RMC sentence as a receiver sends them, stamped with the given UTC time.
    Private Shared Function Nmea(ByVal utc As Date, ByVal latitude As String, ByVal longitude As String) As String
        ' Only the time and the position vary; the GGA altitude stays 773.0, which is what the fix
        ' test expects in TextBox3.
        Return "$GPGGA," & utc.ToString("HHmmss") & ".00," & latitude & ",1,08,0.9,773.0,M,20.1,M,,*47" & vbCrLf &
               "$GPRMC," & utc.ToString("HHmmss") & ".00,A," & latitude & ",0.0,0.0," & utc.ToString("ddMMyy") & ",,,A*6B" & vbCrLf
    End Function

    Private Shared Function OpenGps(ByVal main As Form1) As Form3
        main.RadioButton4.Checked = True
        ' Entry 1 hides the main window and shows Form3, the default instance that Gps returns.
        main.ComboBox3.SelectedIndex = 1
        Return Gps()
    End Function

    <Fact>
    Sub FixSetsPositionAltitudeAndGmtItem()
        Run(Sub()
                Dim main As Form1 = Start()
                Dim window As Form3 = OpenGps(main)
                Assert.True(window.Visible)
                Assert.False(main.Visible)
                ' 3157.6000 N is 31 + 57.6 / 60 = 31.96, and 03557.0000 E is 35 + 57 / 60 = 35.95.
                window.TextBox1.Text = Nmea(Date.UtcNow, "3157.6000,N,03557.0000,E", "")
                ' Answering No declines saving the place, yet "Done" still follows and the fields
                ' are filled.
                Dim boxes As List(Of String) = Answering(DialogResult.No, Sub() window.Button3.PerformClick())
                Assert.Equal({"Question: Do you want to save this location?", "Note: Done"}, boxes)
                Assert.Equal("31.96", main.TextBox1.Text)
                Assert.Equal("35.95", main.TextBox2.Text)
                Assert.Equal("773.0", main.TextBox3.Text)
                ' With a local offset of +2 hours the expected item is "GMT +2"; with 0 it is
                ' plain "GMT".
                Dim hours As Double = TimeZoneInfo.Local.GetUtcOffset(Date.Now).TotalHours
                Assert.Equal(If(hours = 0, "GMT", "GMT " & hours.ToString("+0;-0")), main.ComboBox1.Text)
                Assert.Equal("Latitude: 31.96 ° N", main.Label27.Text)
                Assert.True(main.Visible)
                Assert.False(window.Visible)
            End Sub)
    End Sub

    <Fact>
    Sub NoFixAndAnOffsetNotInTheListAreTold()
        Run(Sub()
                Dim main As Form1 = Start()
                Dim window As Form3 = OpenGps(main)
                ' Empty position fields mean no fix, so only the note appears and the latitude
                ' stays 0.00.
                window.TextBox1.Text = Nmea(Date.UtcNow, ",,,", "")
                Assert.Equal({"Note: No GPS fix!"}, Answering(DialogResult.OK, Sub() window.Button3.PerformClick()))
                Assert.Equal("0.00", main.TextBox1.Text)
                Assert.Equal("GMT", main.ComboBox1.Text)

                ' Stamping the sentences 7 minutes behind the clock gives a difference from local
                ' time that matches no list entry, so one note asks for the offset.
                window.TextBox1.Text = Nmea(Date.UtcNow.AddMinutes(-7), "3157.6000,N,03557.0000,E", "")
                Dim boxes As List(Of String) = Answering(DialogResult.OK, Sub() window.Button3.PerformClick())
                Assert.Single(boxes)
                Assert.StartsWith("Note: Please choose the right GMT time difference", boxes(0))
            End Sub)
    End Sub

    <Fact>
    Sub APortThatCannotBeOpenedIsTold()
        Run(Sub()
                Dim window As Form3 = OpenGps(Start())
                ' Open throws for this name; the error is shown and the button keeps "Start GPS".
                window.ComboBox6.Text = "/dev/no-such-port"
                Dim boxes As List(Of String) = Answering(DialogResult.OK, Sub() window.Button1.PerformClick())
                Assert.Single(boxes)
                Assert.StartsWith("Error: ", boxes(0))
                Assert.Equal("Start GPS", window.Button1.Text)
            End Sub)
    End Sub

    <Fact>
    Sub ClosingTheGpsWindowStopsItAndBringsBackTheMainWindow()
        Run(Sub()
                Dim main As Form1 = Start()
                Dim window As Form3 = OpenGps(main)
                ' Closing runs Stop_GPS, which must clear this text and reset the button, and
                ' Form1.Show.
                window.TextBox1.Text = "$GPGGA"
                window.Close()
                Assert.True(main.Visible)
                Assert.Equal("", window.TextBox1.Text)
                Assert.Equal("Start GPS", window.Button1.Text)
            End Sub)
    End Sub
End Class
