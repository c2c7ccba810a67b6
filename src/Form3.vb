Public Class Form3

    ' What the port has sent that is not yet shown in TextBox1.
    Private Received As String = ""

    Private Sub Form3_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        ComboBox6.Items.AddRange(System.IO.Ports.SerialPort.GetPortNames())
    End Sub

    Private Sub Form3_FormClosing(ByVal sender As System.Object, ByVal e As System.Windows.Forms.FormClosingEventArgs) Handles MyBase.FormClosing
        Stop_GPS()
        Form1.Show()
    End Sub

    Private Sub Button1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button1.Click
        If SerialPort1.IsOpen = True Then
            Stop_GPS()
        Else
            Try
                SerialPort1.PortName = ComboBox6.Text
                SerialPort1.Open()
            Catch ex As System.Exception
                MessageBox.Show(ex.Message.ToString(), "Error")
                Exit Sub
            End Try
            Received = ""
            Button1.Text = "Stop GPS"
            Button1.ForeColor = Color.Red
        End If
    End Sub

    Private Sub Button3_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button3.Click
        Get_GPS_DADA()
    End Sub

    ' Mono never raises SerialPort.DataReceived, so the port is read here. Once a $GPGGA
    ' sentence and the $GPRMC sentence after it are complete, TextBox1 gets that pair, starting at
    ' $GPGGA as Get_GPS_DADA reads it, and the labels show the GGA fields.
    Private Sub Timer1_Tick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Timer1.Tick
        If SerialPort1.IsOpen = False Then Exit Sub
        Received = Received & SerialPort1.ReadExisting()
        Dim gga As Integer = Received.LastIndexOf("$GPGGA")
        While gga >= 0
            Dim rmc As Integer = Received.IndexOf("$GPRMC", gga)
            Dim line_end As Integer = -1
            If rmc >= 0 Then line_end = Received.IndexOf(vbLf, rmc)
            If line_end >= 0 Then
                TextBox1.Text = Received.Substring(gga, line_end + 1 - gga)
                Received = Received.Substring(line_end + 1)
                Dim fields() As String = TextBox1.Text.Split(","c)
                Label3.Text = fields(1)
                Label7.Text = fields(2)
                Label8.Text = fields(3)
                Label9.Text = fields(4)
                Label11.Text = fields(5)
                Label13.Text = fields(7)
                Label15.Text = fields(9)
                Button3.ForeColor = Color.Green
                Exit Sub
            End If
            If gga = 0 Then Exit Sub
            gga = Received.LastIndexOf("$GPGGA", gga - 1)
        End While
    End Sub
End Class
