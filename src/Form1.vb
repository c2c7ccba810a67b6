''' <summary>
''' Main window of the prayer-time program. Load fills the location list, sets the Champaign
''' defaults, restores the saved settings on top of them and only then starts Timer1, whose ticks
''' refresh the countdown, the progress bar and the map marker. Any change to the date pickers, the
''' method list or the radio buttons recalculates the times. A change of ComboBox3 either switches
''' location or, for entry 1, hands over to the GPS window. The buttons call module routines, and
''' the settings are saved when the window closes.
''' </summary>
Public Class Form1

    Private Sub Form1_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        ' The Champaign entry with ISNA, Shafi, no daylight saving and no Ramadan Isha is shown until
        ' Load_Properties brings back the settings saved at the last close.
        Add_Saved_Locations()
        ' Add_Saved_Locations must run first so that saved places are in the list. This assignment
        ' raises ComboBox3_SelectedIndexChanged, which loads entry 2, Champaign.
        ComboBox3.SelectedIndex = 2
        ComboBox2.Text = "Islamic Society of North America (ISNA)"
        RadioButton1.Checked = True
        RadioButton4.Checked = True
        RadioButton6.Checked = True
        ' Load_Properties comes after the defaults so that saved values overwrite them; each radio
        ' button or list it changes raises Settings_Changed again.
        Load_Properties()
        ComboBox4.Text = Date.Today.Month
        ComboBox5.Text = Date.Today.Year
        ' Enabled last, so no tick runs before a location and its times are in place.
        Timer1.Enabled = True
    End Sub

    Private Sub Form1_FormClosing(ByVal sender As System.Object, ByVal e As System.Windows.Forms.FormClosingEventArgs) Handles MyBase.FormClosing
        Save_Properties()
    End Sub

    Private Sub Timer1_Tick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Timer1.Tick
        Prayer_Time_Remains()
        Progress_Par()
        Location_Indecator()
    End Sub

    Private Sub Settings_Changed(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles DateTimePicker1.ValueChanged, ComboBox2.SelectedIndexChanged, RadioButton1.CheckedChanged, RadioButton2.CheckedChanged, RadioButton3.CheckedChanged, RadioButton4.CheckedChanged, RadioButton5.CheckedChanged, RadioButton6.CheckedChanged, DateTimePicker2.ValueChanged, DateTimePicker3.ValueChanged
        ' ComboBox3 is not among these controls; a location change recalculates through
        ' Change_Location instead.
        Prayer_Time_Calculation()
    End Sub

    Private Sub ComboBox3_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ComboBox3.SelectedIndexChanged
        If ComboBox3.SelectedIndex = 1 Then
            ' Setting entry 0 re-enters this handler and loads the new-location panel, so that
            ' panel is what shows when Form3 closes and brings this window back.
            ComboBox3.SelectedIndex = 0
            Me.Hide()
            Form3.Show()
        Else
            Change_Location()
        End If
    End Sub

    Private Sub Button1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button1.Click
        Save_New_Location()
    End Sub

    Private Sub Button2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button2.Click
        Start_External_Program()
    End Sub

    Private Sub Button3_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button3.Click
        GoogleMap()
    End Sub

    Private Sub Button4_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button4.Click
        Delete_Location()
    End Sub

    Private Sub Button5_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button5.Click
        ' Cleared first so that each click holds exactly one month; the tests see 58 items for
        ' February 2024 and 56 for February 2025.
        ListBox1.Items.Clear()
        Add_Monthly_Information()
    End Sub

    Private Sub Button6_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button6.Click
        Creat_update_annual_file()
    End Sub
End Class
