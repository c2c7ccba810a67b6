' Stand-in for a GPS receiver on a serial port. It opens a pseudo-terminal, prints the port name
' to type into the GPS window, and every second writes a $GPGGA and a $GPRMC sentence (NMEA 0183,
' 4800 baud) for the position given on the command line, stamped with the clock's UTC time:
'     mono GpsReceiver.exe LATITUDE LONGITUDE ALTITUDE    (decimal degrees, signed; metres)
' With no position it sends sentences without a fix.
Module Program
    <DllImport("libc", SetLastError:=True)>
    Private Function posix_openpt(ByVal flags As Integer) As Integer
    End Function
    <DllImport("libc")>
    Private Function grantpt(ByVal fd As Integer) As Integer
    End Function
    <DllImport("libc")>
    Private Function unlockpt(ByVal fd As Integer) As Integer
    End Function
    <DllImport("libc")>
    Private Function ptsname(ByVal fd As Integer) As IntPtr
    End Function
    <DllImport("libc")>
    Private Function write(ByVal fd As Integer, ByVal buffer As Byte(), ByVal count As IntPtr) As IntPtr
    End Function

    Private Const O_RDWR As Integer = 2, O_NOCTTY As Integer = &H100, O_NONBLOCK As Integer = &H800

    ' ddmm.mmmm (or dddmm.mmmm) and its hemisphere letter, as NMEA writes a coordinate.
    Private Function Coordinate(ByVal degrees As Double, ByVal width As Integer, ByVal positive As String, ByVal negative As String) As String
        Dim whole As Integer = CInt(Math.Floor(Math.Abs(degrees)))
        Dim minutes As Double = (Math.Abs(degrees) - whole) * 60
        Return whole.ToString(New String("0"c, width)) & minutes.ToString("00.0000", Globalization.CultureInfo.InvariantCulture) & "," & If(degrees < 0, negative, positive)
    End Function

    ' A sentence with its checksum (the XOR of the characters between "$" and "*") and CR LF.
    Private Function Sentence(ByVal body As String) As String
        Dim sum As Integer = 0
        For Each c As Char In body
            sum = sum Xor AscW(c)
        Next
        Return "$" & body & "*" & sum.ToString("X2") & vbCrLf
    End Function

    Sub Main(ByVal args As String())
        Dim master As Integer = posix_openpt(O_RDWR Or O_NOCTTY Or O_NONBLOCK)
        If master < 0 OrElse grantpt(master) <> 0 OrElse unlockpt(master) <> 0 Then
            Console.Error.WriteLine("No pseudo-terminal could be opened.")
            Environment.Exit(1)
        End If
        Dim port As String = Marshal.PtrToStringAnsi(ptsname(master))
        ' A receiver's line is raw: no echo and no line editing.
        Diagnostics.Process.Start("stty", "-F " & port & " raw -echo").WaitForExit()
        Console.WriteLine("GPS receiver stand-in on " & port & ": type that into the GPS window's port box.")

        Dim position As String = ",,,"
        Dim altitude As String = ""
        Dim quality As String = "0,00"
        Dim status As String = "V"
        If args.Length >= 2 Then
            Dim invariant As Globalization.CultureInfo = Globalization.CultureInfo.InvariantCulture
            position = Coordinate(Double.Parse(args(0), invariant), 2, "N", "S") & "," & Coordinate(Double.Parse(args(1), invariant), 3, "E", "W")
            altitude = If(args.Length >= 3, Double.Parse(args(2), invariant).ToString("0.0", invariant), "0.0")
            quality = "1,08"
            status = "A"
        End If

        While True
            Dim utc As Date = Date.UtcNow
            Dim time As String = utc.ToString("HHmmss") & ".00"
            Dim sentences As String = Sentence("GPGGA," & time & "," & position & "," & quality & ",0.9," & altitude & ",M,0.0,M,,") &
                                 Sentence("GPRMC," & time & "," & status & "," & position & ",0.0,0.0," & utc.ToString("ddMMyy") & ",,,A")
            Dim bytes As Byte() = System.Text.Encoding.ASCII.GetBytes(sentences)
            write(master, bytes, New IntPtr(bytes.Length))
            Threading.Thread.Sleep(1000)
        End While
    End Sub
End Module
