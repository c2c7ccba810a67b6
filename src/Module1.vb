''' <summary>
''' Computes daily prayer times, a Qibla bearing and map positions for a location held in Form1's
''' text boxes, and manages saved locations, settings, a yearly timetable file and GPS input. State
''' is shared only through Form1 and Form3 controls. Prayer_Time_Calculation writes 24-hour "H:MM"
''' text into Label8 to Label13, and Time_Correction_AM_PM rewrites it as "hh:mm AM/PM".
''' Prayer_Time_Remains and Progress_Par parse that form back into decimal hours, and the red
''' colours set by the first drive the second. Locations are kept as six-line records in
''' Pocket_Salah.brth and settings in Pocket_Salah_Prop.brth, both in the working directory. Most
''' variables are Strings, so the arithmetic relies on implicit conversion through the current
''' culture's number and date formats.
''' </summary>
Module Module1
    ''' <summary>
    ''' Turns the three text boxes, the DateTimePicker1 date, the ComboBox1 zone, the ComboBox2
    ''' method and the Asr and daylight-saving radio buttons into six times. Noon comes from
    ''' longitude, zone and equation of time. Each other time is noon plus or minus an hour angle,
    ''' or for one Isha case Maghrib plus fixed hours, so anything that moves noon moves them all.
    ''' Non-numeric text in TextBox1, TextBox2 or TextBox3 makes the implicit conversions throw.
    ''' Time_Correction_AM_PM runs last to reformat the labels.
    ''' </summary>
    Public Sub Prayer_Time_Calculation()
        Dim Lat As String = Form1.TextBox1.Text
        Dim Lon As String = Form1.TextBox2.Text
        Dim Alt As String = Form1.TextBox3.Text
        Dim GMT As String
        ' The Date value becomes text in the current culture's format, which can carry a time of
        ' day after the year.
        Dim D_Date As String = Form1.DateTimePicker1.Value
        ' Everything after the last "/" is replaced by the year alone, dropping any time part, so
        ' "m/d/yyyy h:mm:ss tt" becomes "m/d/yyyy". With no "/" in the text, LastIndexOf gives -1
        ' and only the year is left.
        Dim LastIndex As String = D_Date.LastIndexOf("/")
        D_Date = D_Date.Substring(0, LastIndex + 1) & Form1.DateTimePicker1.Value.Year
        Dim First_Day As String = "01/01/" & Form1.DateTimePicker1.Value.Year
        ' Day of year counted from January 1 of the picker's year: January 1 gives 1 and February
        ' 1 gives 32. "01/01/" parses the same under day-first and month-first formats.
        Dim DOY As String = DateDiff("d", First_Day, D_Date) + 1
        Dim Local_argument As String
        Dim Equation_Of_Time As String

        ' Maps the ComboBox1 position to a UTC offset in hours, so the item list must stay in the
        ' order this table and the one in Get_GPS_DADA assume. Indexes 0 to 8 give -12 to -4 and 9
        ' gives -3.5. Indexes 10 to 16 give -3 to 3, and 17 to 24 cover the steps from 3.5 to 6.5.
        ' Indexes 25 to 27 give 7 to 9, 28 gives 9.5, and 29 upward give 10 and more. Index 15
        ' gives 15 - 13 = 2, and no selection (-1) falls in the first rule and gives -13.
        GMT = "0"
        If Form1.ComboBox1.SelectedIndex < 9 Then GMT = Form1.ComboBox1.SelectedIndex - 12
        If Form1.ComboBox1.SelectedIndex = 9 Then GMT = -3.5
        If Form1.ComboBox1.SelectedIndex >= 10 And Form1.ComboBox1.SelectedIndex <= 16 Then GMT = Form1.ComboBox1.SelectedIndex - 13
        If Form1.ComboBox1.SelectedIndex = 17 Then GMT = 3.5
        If Form1.ComboBox1.SelectedIndex = 18 Then GMT = 4
        If Form1.ComboBox1.SelectedIndex = 19 Then GMT = 4.5
        If Form1.ComboBox1.SelectedIndex = 20 Then GMT = 5
        If Form1.ComboBox1.SelectedIndex = 21 Then GMT = 5.5
        If Form1.ComboBox1.SelectedIndex = 22 Then GMT = 5.75
        If Form1.ComboBox1.SelectedIndex = 23 Then GMT = 6
        If Form1.ComboBox1.SelectedIndex = 24 Then GMT = 6.5
        If Form1.ComboBox1.SelectedIndex >= 25 And Form1.ComboBox1.SelectedIndex <= 27 Then GMT = Form1.ComboBox1.SelectedIndex - 18
        If Form1.ComboBox1.SelectedIndex = 28 Then GMT = 9.5
        If Form1.ComboBox1.SelectedIndex > 28 Then GMT = Form1.ComboBox1.SelectedIndex - 19

        ' Hours become degrees of longitude at 15 per hour, so +2 becomes 30, the unit the noon
        ' formula subtracts Lon from.
        GMT = GMT * 15

        ' Angle that is zero on day 81 and grows linearly with the day count. It feeds only the
        ' equation of time, and the variable is reused later for the sunrise hour angle.
        Local_argument = (0.01726844583987441 * (DOY - 81))

        ' Equation of time in minutes, divided by 60 in the noon formula. On day 81 both sines are
        ' 0 and the cosine is 1, giving (0 - 7.53 - 0) * -1 = 7.53 minutes.
        Equation_Of_Time = (9.87 * Math.Sin(2 * Local_argument) - (7.53 * Math.Cos(Local_argument)) - (1.5 * Math.Sin(Local_argument))) * -1

        ' Yearly angle that starts at 0 on January 1, when DOY is 1.
        Dim g1 As String = 0.01722113502935421 * (DOY - 1)

        ' Declination in radians, used directly by Math.Sin and Math.Cos below. On January 1 g1 is
        ' 0, and the sum is 0.006918 - 0.399912 - 0.006758 - 0.002697 = -0.402449.
        Dim declination As String = 0.006918 - 0.399912 * Math.Cos(g1) + 0.070257 * Math.Sin(g1) - 0.006758 * Math.Cos(2 * g1) + 0.000907 * Math.Sin(2 * g1) - 0.002697 * Math.Cos(3 * g1) + 0.00148 * Math.Sin(3 * g1)

        ' Latitude in radians, with 3.142857142857143 as pi. The factor 57.27272727272727 used
        ' below is 180 divided by that same value, and 0.01746031746031746 is that value divided
        ' by 180.
        Lat = Lat * 3.142857142857143 / 180
        ' Both angles default to 18 degrees when ComboBox2 is at none of the listed indexes, for
        ' example with no selection.
        Dim Fajr_adhan As String = 18
        Dim Isha_adhan As String = 18

        ' These are depression angles in degrees, picked by the ComboBox2 method. Fajr_adhan
        ' drives Label8 and Isha_adhan drives Label13.
        If Form1.ComboBox2.SelectedIndex = 4 Then Fajr_adhan = 18 : Isha_adhan = 18
        If Form1.ComboBox2.SelectedIndex = 3 Then Fajr_adhan = 15 : Isha_adhan = 15
        If Form1.ComboBox2.SelectedIndex = 1 Then Fajr_adhan = 18 : Isha_adhan = 17
        If Form1.ComboBox2.SelectedIndex = 2 Then Fajr_adhan = 19.5 : Isha_adhan = 17.5
        ' Index 0 also switches Isha further down to a fixed time after Maghrib.
        If Form1.ComboBox2.SelectedIndex = 0 Then Fajr_adhan = 19 : Isha_adhan = 19

        ' Both depression angles become radians for Math.Sin in the hour-angle formulas.
        Fajr_adhan = Fajr_adhan * 3.142857142857143 / 180
        Isha_adhan = Isha_adhan * 3.142857142857143 / 180

        ' Hour angle in hours, given by Acos in degrees divided by 15, at which the sun is
        ' Fajr_adhan below the horizon. The Acos argument falls below -1 when the sun never sinks
        ' that far at this latitude and date; it is then held at -1, which gives the lowest sun,
        ' 12 hours from noon.
        Dim Ghroob_Fajr As String = Math.Acos(Math.Max(-1, ((-Math.Sin(Fajr_adhan) - Math.Sin(declination) * Math.Sin(Lat)) / (Math.Cos(declination) * Math.Cos(Lat))))) * 57.27272727272727 / 15
        ' Same clamped hour angle, using the Isha depression. It is read only when ComboBox2 is
        ' not at index 0.
        Dim Ghroob_Isha As String = Math.Acos(Math.Max(-1, ((-Math.Sin(Isha_adhan) - Math.Sin(declination) * Math.Sin(Lat)) / (Math.Cos(declination) * Math.Cos(Lat))))) * 57.27272727272727 / 15

        ' Local noon in clock hours: 12, plus the zone-minus-longitude difference turned back into
        ' hours, plus the equation of time in hours. For Amman (longitude 35.95, zone +2 so GMT is
        ' 30) on day 81 this gives 12 + (30 - 35.95) / 15 + 7.53 / 60 = 11.7288, which is shown
        ' later as 11:44.
        Dim Local_Dhur As String = 12 + ((GMT - Lon) / 15) + (Equation_Of_Time / 60)

        ' Sunrise and sunset hour angle in hours. It uses a sun altitude of -0.8333 degrees,
        ' lowered by 0.0347 times the square root of the TextBox3 altitude; 773 gives about -1.798
        ' degrees. This Acos argument is not held at -1, so where it leaves the -1 to 1 range
        ' Math.Acos returns NaN. A negative altitude also gives NaN through the square root.
        Local_argument = Math.Acos((Math.Sin((-0.8333 - 0.0347 * (Alt ^ 0.5)) * 0.01746031746031746) - Math.Sin(declination) * Math.Sin(Lat)) / (Math.Cos(declination) * Math.Cos(Lat))) * 57.27272727272727 / 15

        ' With RadioButton3 on, one hour is added to noon when the DateTimePicker1 date lies
        ' between the DateTimePicker2 and DateTimePicker3 dates, both ends included. Every later
        ' time is built from noon, so they all move with it.
        If Form1.RadioButton3.Checked = True Then
            If Form1.DateTimePicker1.Value.Date < Form1.DateTimePicker2.Value.Date Or Form1.DateTimePicker1.Value.Date > Form1.DateTimePicker3.Value.Date Then
                Local_Dhur = Local_Dhur
            Else
                Local_Dhur = Local_Dhur + 1
            End If
        Else
            Local_Dhur = Local_Dhur
        End If

        Dim B As String
        Dim L As String
        Dim TanAlt As String

        ' Shadow factor for Asr: 1 with RadioButton1 and 2 otherwise, plus the tangent of the noon
        ' zenith distance |Lat - declination|.
        If Form1.RadioButton1.Checked = True Then
            TanAlt = 1 + Math.Tan(Math.Abs(Lat - declination))
        Else
            TanAlt = 2 + Math.Tan(Math.Abs(Lat - declination))
        End If

        ' Adding pi/2 (2 * Atan(1)) makes Sin(B) equal Cos(Atan(TanAlt)), which is 1 / Sqrt(1 +
        ' TanAlt^2). That is the sine of the sun's altitude when a shadow is TanAlt times the
        ' object's length. With Lat equal to the declination and factor 1, TanAlt is 1 and Sin(B)
        ' is 0.7071, an altitude of 45 degrees.
        B = Math.Atan(TanAlt) + (2 * Math.Atan(1))
        ' Asr hour angle in hours after noon, converted like the others. An argument outside -1 to
        ' 1 gives NaN here too.
        L = Math.Acos((Math.Sin(B) - (Math.Sin(declination) * Math.Sin(Lat))) / (Math.Cos(declination) * Math.Cos(Lat))) * 57.27272727272727 / 15

        Dim x As Integer
        Dim Local_Dhur_String As String
        ' The Double noon becomes culture-formatted text. Splitting at "." relies on a period as
        ' the decimal separator.
        Local_Dhur_String = Local_Dhur
        x = Local_Dhur_String.IndexOf(".")
        Dim Fas_alzuhr_hr As String
        Dim Fas_alzuhr_mn As Double
        ' A whole number has no "." and is shown as "H:00".
        If x = -1 Then
            Fas_alzuhr_hr = Local_Dhur_String
            Form1.Label10.Text = Fas_alzuhr_hr + ":00"
        Else
            Fas_alzuhr_hr = Local_Dhur_String.Substring(0, x)
            ' The fraction keeps its leading ".", so ".72883" times 60 is 43.73, which rounds to
            ' 44 and gives "11:44".
            Fas_alzuhr_mn = Local_Dhur_String.Substring(x) * 60
            Fas_alzuhr_mn = Math.Round(Fas_alzuhr_mn)
            ' Minutes under 10 get a leading zero, so 12.08 shows "12:05" rather than "12:5".
            If Fas_alzuhr_mn < 10 Then
                Form1.Label10.Text = Fas_alzuhr_hr & ":0" & Fas_alzuhr_mn
            ElseIf Fas_alzuhr_mn = 60 Then
                Form1.Label10.Text = Fas_alzuhr_hr + 1 & ":00"
            Else
                Form1.Label10.Text = Fas_alzuhr_hr & ":" & Fas_alzuhr_mn
            End If
        End If

        ' Noon minus the Fajr_adhan hour angle is shown in Label8.
        Dim FajrL As String = Val(Local_Dhur) - Val(Ghroob_Fajr)
        ' A negative result is moved into the evening clock range. With the 12-hour clamped angle
        ' and noon at 11.7, -0.3 becomes 23.7.
        If Val(FajrL) < 0 Then FajrL = Val(FajrL) + 24

        Dim x2 As Integer
        Dim FAjrL_String As String

        FAjrL_String = FajrL
        ' Same hour and minute split as for noon, applied to the Fajr value.
        x2 = FAjrL_String.IndexOf(".")
        Dim Fas_FAjrL_hr As String
        Dim Fas_FAjrL_mn As Double

        If x2 = -1 Then
            Fas_FAjrL_hr = FAjrL_String
            Form1.Label8.Text = Fas_FAjrL_hr + ":00"
        Else
            Fas_FAjrL_hr = FAjrL_String.Substring(0, x2)
            Fas_FAjrL_mn = FAjrL_String.Substring(x2) * 60
            Fas_FAjrL_mn = Math.Round(Fas_FAjrL_mn)
            If Fas_FAjrL_mn < 10 Then
                Form1.Label8.Text = Fas_FAjrL_hr & ":0" & Fas_FAjrL_mn
            ElseIf Fas_FAjrL_mn = 60 Then
                Form1.Label8.Text = Fas_FAjrL_hr + 1 & ":00"
            Else
                Form1.Label8.Text = Fas_FAjrL_hr & ":" & Fas_FAjrL_mn
            End If
        End If

        ' Sunrise is noon minus the horizon hour angle and goes to Label9. No 24-hour wrap is
        ' applied here.
        Dim FajrH As String = Val(Local_Dhur) - Val(Local_argument)

        Dim x3 As Integer
        Dim FAjrH_String As String
        FAjrH_String = FajrH
        x3 = FAjrH_String.IndexOf(".")
        Dim Fas_FAjrH_hr As String
        Dim Fas_FAjrH_mn As Double

        If x3 = -1 Then
            Fas_FAjrH_hr = FAjrH_String
            Form1.Label9.Text = Fas_FAjrH_hr + ":00"
        Else
            Fas_FAjrH_hr = FAjrH_String.Substring(0, x3)
            Fas_FAjrH_mn = FAjrH_String.Substring(x3) * 60
            Fas_FAjrH_mn = Math.Round(Fas_FAjrH_mn)
            If Fas_FAjrH_mn < 10 Then
                Form1.Label9.Text = Fas_FAjrH_hr & ":0" & Fas_FAjrH_mn
            ElseIf Fas_FAjrH_mn = 60 Then
                Form1.Label9.Text = Fas_FAjrH_hr + 1 & ":00"
            Else
                Form1.Label9.Text = Fas_FAjrH_hr & ":" & Fas_FAjrH_mn
            End If
        End If

        ' Sunset is noon plus the same horizon hour angle and goes to Label12.
        Dim magrib As String = Val(Local_Dhur) + Val(Local_argument)

        Dim x41 As Integer
        Dim Magrib_string As String
        Magrib_string = magrib
        x41 = Magrib_string.IndexOf(".")
        Dim Fas_Magrib_hr As String
        Dim Fas_Magrib_mn As Double

        If x41 = -1 Then
            Fas_Magrib_hr = Magrib_string
            Form1.Label12.Text = Fas_Magrib_hr + ":00"
        Else
            Fas_Magrib_hr = Magrib_string.Substring(0, x41)
            Fas_Magrib_mn = Magrib_string.Substring(x41) * 60
            Fas_Magrib_mn = Math.Round(Fas_Magrib_mn)
            If Fas_Magrib_mn < 10 Then
                Form1.Label12.Text = Fas_Magrib_hr & ":0" & Fas_Magrib_mn
            ElseIf Fas_Magrib_mn = 60 Then
                Form1.Label12.Text = Fas_Magrib_hr + 1 & ":00"
            Else
                Form1.Label12.Text = Fas_Magrib_hr & ":" & Fas_Magrib_mn
            End If
        End If

        ' Asr is noon plus the L hour angle and goes to Label11.
        Dim Asr As String = Val(Local_Dhur) + Val(L)

        Dim x51 As Integer

        Dim Asr_String As String = Asr
        x51 = Asr_String.IndexOf(".")
        Dim Fas_Asr_hr As String
        Dim Fas_Asr_mn As Double

        If x51 = -1 Then
            Fas_Asr_hr = Asr_String
            Form1.Label11.Text = Fas_Asr_hr + ":00"
        Else
            Fas_Asr_hr = Asr_String.Substring(0, x51)
            Fas_Asr_mn = Asr_String.Substring(x51) * 60
            Fas_Asr_mn = Math.Round(Fas_Asr_mn)
            If Fas_Asr_mn < 10 Then
                Form1.Label11.Text = Fas_Asr_hr & ":0" & Fas_Asr_mn
            ElseIf Fas_Asr_mn = 60 Then
                Form1.Label11.Text = Fas_Asr_hr + 1 & ":00"
            Else
                Form1.Label11.Text = Fas_Asr_hr & ":" & Fas_Asr_mn
            End If
        End If

        Dim Isha As String
        ' Method index 0 puts Isha a fixed time after Maghrib: 1.5 hours when RadioButton6 is
        ' checked and 2 hours otherwise. Any other method uses the Isha depression hour angle
        ' after noon.
        If Form1.ComboBox2.SelectedIndex = 0 Then
            If Form1.RadioButton6.Checked = True Then Isha = Val(magrib) + 1.5 Else Isha = Val(magrib) + 2
        Else
            Isha = Val(Local_Dhur) + Val(Ghroob_Isha)
        End If
        ' A time past midnight is shown as the early hour it falls on.
        If Val(Isha) >= 24 Then Isha = Val(Isha) - 24

        Dim x61 As Integer

        ' Isha is already text, so the split runs on it directly.
        x61 = Isha.IndexOf(".")
        Dim Fas_Isha_hr As String
        Dim Fas_Isha_mn As Double

        If x61 = -1 Then
            Fas_Isha_hr = Isha
            Form1.Label13.Text = Fas_Isha_hr + ":00"
        Else
            Fas_Isha_hr = Isha.Substring(0, x61)
            Fas_Isha_mn = Isha.Substring(x61) * 60
            Fas_Isha_mn = Math.Round(Fas_Isha_mn)
            If Fas_Isha_mn < 10 Then
                Form1.Label13.Text = Fas_Isha_hr & ":0" & Fas_Isha_mn
            ElseIf Fas_Isha_mn = 60 Then
                Form1.Label13.Text = Fas_Isha_hr + 1 & ":00"
            Else
                Form1.Label13.Text = Fas_Isha_hr & ":" & Fas_Isha_mn
            End If
        End If

        ' Label1 mirrors the location name. Save_Properties and Add_Monthly_Information read the
        ' name from there.
        Form1.Label1.Text = Form1.TextBox4.Text

        ' Must run once, after all six labels hold "H:MM". Prayer_Time_Remains and Progress_Par
        ' parse the AM/PM suffix it adds.
        Time_Correction_AM_PM()

    End Sub
    ''' <summary>
    ''' Works out which of the six times comes next from the current clock and the AM/PM labels. It
    ''' writes the remaining hours and minutes to Label23 and "to" plus the prayer name to Label22,
    ''' then highlights that prayer. It expects Time_Correction_AM_PM output in Label8 to Label13; a
    ''' label without ":" or a space makes IndexOf return -1 and Substring throw.
    ''' </summary>
    Public Sub Prayer_Time_Remains()

        Dim st As String
        Dim hour As String
        Dim min As String
        Dim x As String
        Dim y As String


        ' Now() is turned into culture-formatted text, and everything from the first space on is
        ' kept, such as " 3:07:45 PM". Without a space the method returns before touching any
        ' control.
        st = Now()
        y = st.IndexOf(" ")
        If y = -1 Then Exit Sub
        st = st.Substring(y)

        ' The hour is the text before the first ":", and its leading space is accepted by the
        ' numeric conversion. The minute is the text between the first and second ":".
        x = st.IndexOf(":")
        hour = st.Substring(0, x)
        st = st.Substring(x + 1)
        y = st.IndexOf(":")
        min = st.Substring(0, y)

        y = st.Length()
        ' The last two characters are taken as the AM/PM marker, and anything other than "AM" is
        ' handled as PM.
        x = st.Substring(y - 2)

        ' Converts to decimal hours on a 24-hour scale: 12 AM gives only the minutes, 12 PM stays
        ' 12, and other PM hours add 12. " 3:07:45 PM" gives 3 + 12 + 7/60 = 15.1167.
        If x = "AM" Then
            If hour = 12 Then st = min / 60 Else st = hour + min / 60
        Else
            If hour = 12 Then st = hour + min / 60 Else st = hour + 12 + min / 60
        End If

        Dim time0 As String
        Dim time1 As String
        Dim time2 As String
        Dim time3 As String
        Dim time4 As String
        Dim time5 As String

        Dim next_prayer As String

        Dim delt0 As String
        Dim delt1 As String
        Dim delt2 As String
        Dim delt3 As String
        Dim delt4 As String
        Dim delt5 As String

        Dim dec_diff As String
        Dim countdown_text As String
        '*** from Fajer ***
        time0 = Form1.Label8.Text
        ' The hour is read before ":" and the minute between ":" and the space, and the suffix
        ' decides the 12-hour shift as for the clock. "04:35 AM" gives 4.5833, and "12:10 AM"
        ' gives 10/60.
        y = time0.Length
        x = time0.Substring(y - 2)
        y = time0.IndexOf(":")
        hour = time0.Substring(0, y)
        time0 = time0.Substring(y + 1)
        y = time0.IndexOf(" ")
        min = time0.Substring(0, y)
        If x = "AM" Then
            If hour = 12 Then time0 = 0 + min / 60 Else time0 = hour + min / 60
        Else
            If hour = 12 Then time0 = hour + min / 60 Else time0 = hour + 12 + min / 60
        End If

        '*** from Shrook ***
        time1 = Form1.Label9.Text
        y = time1.Length
        x = time1.Substring(y - 2)
        y = time1.IndexOf(":")
        hour = time1.Substring(0, y)
        time1 = time1.Substring(y + 1)
        y = time1.IndexOf(" ")
        min = time1.Substring(0, y)
        If x = "AM" Then
            If hour = 12 Then time1 = 0 + min / 60 Else time1 = hour + min / 60
        Else
            If hour = 12 Then time1 = hour + min / 60 Else time1 = hour + 12 + min / 60
        End If

        '*** from Zoher ***
        time2 = Form1.Label10.Text
        y = time2.Length
        x = time2.Substring(y - 2)
        y = time2.IndexOf(":")
        hour = time2.Substring(0, y)
        time2 = time2.Substring(y + 1)
        y = time2.IndexOf(" ")
        min = time2.Substring(0, y)
        If x = "AM" Then
            If hour = 12 Then time2 = 0 + min / 60 Else time2 = hour + min / 60
        Else
            If hour = 12 Then time2 = hour + min / 60 Else time2 = hour + 12 + min / 60
        End If

        '*** from Asr ***
        time3 = Form1.Label11.Text
        y = time3.Length
        x = time3.Substring(y - 2)
        y = time3.IndexOf(":")
        hour = time3.Substring(0, y)

        time3 = time3.Substring(y + 1)
        y = time3.IndexOf(" ")
        min = time3.Substring(0, y)
        If x = "AM" Then
            If hour = 12 Then time3 = 0 + min / 60 Else time3 = hour + min / 60
        Else
            If hour = 12 Then time3 = hour + min / 60 Else time3 = hour + 12 + min / 60
        End If

        '*** from Magrib ***
        time4 = Form1.Label12.Text
        y = time4.Length
        x = time4.Substring(y - 2)
        y = time4.IndexOf(":")
        hour = time4.Substring(0, y)
        time4 = time4.Substring(y + 1)
        y = time4.IndexOf(" ")
        min = time4.Substring(0, y)
        If x = "AM" Then
            If hour = 12 Then time4 = 0 + min / 60 Else time4 = hour + min / 60
        Else
            If hour = 12 Then time4 = hour + min / 60 Else time4 = hour + 12 + min / 60
        End If

        '*** from ISHA ***
        time5 = Form1.Label13.Text
        y = time5.Length
        x = time5.Substring(y - 2)
        y = time5.IndexOf(":")
        hour = time5.Substring(0, y)
        time5 = time5.Substring(y + 1)
        y = time5.IndexOf(" ")
        min = time5.Substring(0, y)
        If x = "AM" Then
            If hour = 12 Then time5 = 0 + min / 60 Else time5 = hour + min / 60
        Else
            If hour = 12 Then time5 = hour + min / 60 Else time5 = hour + 12 + min / 60
        End If

        next_prayer = "-----"
        ' Hours from now until each time. Times already past give negative values.
        delt0 = Val(time0) - Val(st)
        delt1 = Val(time1) - Val(st)
        delt2 = Val(time2) - Val(st)
        delt3 = Val(time3) - Val(st)
        delt4 = Val(time4) - Val(st)
        delt5 = Val(time5) - Val(st)

        ' 100 is larger than any difference within one day, so it marks that nothing has been
        ' found yet.
        dec_diff = 100

        ' The tests run in label order and use >=. Each later time with a non-negative difference
        ' no larger than the current best replaces it, and a time equal to now (difference 0)
        ' counts as next. At 15.1167, with Asr at 15.5 and Maghrib at 18.2, Asr wins with 0.3833.
        If Val(dec_diff) >= Val(delt0) And Val(delt0) >= 0 Then dec_diff = Val(delt0) : next_prayer = "Fajr"
        If Val(dec_diff) >= Val(delt1) And Val(delt1) >= 0 Then dec_diff = Val(delt1) : next_prayer = "Sunrise"
        If Val(dec_diff) >= Val(delt2) And Val(delt2) >= 0 Then dec_diff = Val(delt2) : next_prayer = "Zuhr"
        If Val(dec_diff) >= Val(delt3) And Val(delt3) >= 0 Then dec_diff = Val(delt3) : next_prayer = "Asr"
        If Val(dec_diff) >= Val(delt4) And Val(delt4) >= 0 Then dec_diff = Val(delt4) : next_prayer = "Maghrib"
        If Val(dec_diff) >= Val(delt5) And Val(delt5) >= 0 Then dec_diff = Val(delt5) : next_prayer = "Isha"
        ' When every time has passed, the wait runs to the next morning's Fajr: at 22.5 with Fajr
        ' at 4.5833 it is 24 - 22.5 + 4.5833 = 6.0833.
        If dec_diff = 100 Then dec_diff = 24 - st + time0 : next_prayer = "Fajr"

        countdown_text = Form1.Label23.Text

        ' The separator alternates with each call: if Label23 currently holds a ":", the new text
        ' uses a space, otherwise a colon.
        x = countdown_text.IndexOf(":")
        If Val(dec_diff) = 0 Then
            If x = -1 Then
                Form1.Label23.Text = "0:00"
            Else
                Form1.Label23.Text = "0 00"
            End If
        Else
            Dim dis_hour As String
            Dim dis_min As Double
            ' The decimal hours are split as in Prayer_Time_Calculation. 6.0833 gives hour "6" and
            ' .0833 * 60 = 5 minutes, shown as "6:05" or "6 05".
            y = dec_diff.IndexOf(".")
            If y = -1 Then
                dis_hour = dec_diff
                If x = -1 Then
                    Form1.Label23.Text = dis_hour + ":00"
                Else
                    Form1.Label23.Text = dis_hour + " 00"
                End If

            Else
                dis_hour = dec_diff.Substring(0, y)
                dis_min = dec_diff.Substring(y) * 60
                dis_min = Math.Round(dis_min)
                If dis_min < 10 Then
                    If x = -1 Then
                        Form1.Label23.Text = dis_hour + ":0" & dis_min
                    Else
                        Form1.Label23.Text = dis_hour + " 0" & dis_min
                    End If
                Else
                    ' A fraction that rounds to 60 minutes carries into the hour, so 1.9995 shows
                    ' "2:00".
                    If dis_min = 60 Then
                        If x = -1 Then
                            Form1.Label23.Text = dis_hour + 1 & ":00"
                        Else
                            Form1.Label23.Text = dis_hour + 1 & " 00"
                        End If
                    Else
                        If x = -1 Then
                            Form1.Label23.Text = dis_hour & ":" & dis_min
                        Else
                            Form1.Label23.Text = dis_hour & " " & dis_min
                        End If


                    End If
                End If
            End If
        End If
        ' Label22 and the colours below both depend on next_prayer. Progress_Par reads the red
        ' label to choose its interval.
        Form1.Label22.Text = "to " + next_prayer
        '**** make the next prayer red

        If next_prayer = "Fajr" Then
            Form1.Label2.ForeColor = Color.Red
            Form1.Label8.ForeColor = Color.Red

            Form1.Label3.ForeColor = Color.Black
            Form1.Label9.ForeColor = Color.Black

            Form1.Label4.ForeColor = Color.Black
            Form1.Label5.ForeColor = Color.Black
            Form1.Label6.ForeColor = Color.Black
            Form1.Label7.ForeColor = Color.Black
            Form1.Label10.ForeColor = Color.Black
            Form1.Label11.ForeColor = Color.Black
            Form1.Label12.ForeColor = Color.Black
            Form1.Label13.ForeColor = Color.Black
            Form1.PictureBox7.Visible = True
            Form1.PictureBox2.Visible = False
            Form1.PictureBox3.Visible = False
            Form1.PictureBox4.Visible = False
            Form1.PictureBox5.Visible = False
            Form1.PictureBox6.Visible = False

        End If
        If next_prayer = "Sunrise" Then
            Form1.Label3.ForeColor = Color.Red
            Form1.Label9.ForeColor = Color.Red

            Form1.Label2.ForeColor = Color.Black
            Form1.Label8.ForeColor = Color.Black

            Form1.Label4.ForeColor = Color.Black
            Form1.Label5.ForeColor = Color.Black
            Form1.Label6.ForeColor = Color.Black
            Form1.Label7.ForeColor = Color.Black
            Form1.Label10.ForeColor = Color.Black
            Form1.Label11.ForeColor = Color.Black
            Form1.Label12.ForeColor = Color.Black
            Form1.Label13.ForeColor = Color.Black
            Form1.PictureBox2.Visible = True
            Form1.PictureBox3.Visible = False
            Form1.PictureBox4.Visible = False
            Form1.PictureBox5.Visible = False
            Form1.PictureBox6.Visible = False
            Form1.PictureBox7.Visible = False
        End If
        If next_prayer = "Zuhr" Then
            Form1.Label4.ForeColor = Color.Red
            Form1.Label10.ForeColor = Color.Red

            Form1.Label2.ForeColor = Color.Black
            Form1.Label8.ForeColor = Color.Black

            Form1.Label3.ForeColor = Color.Black
            Form1.Label5.ForeColor = Color.Black
            Form1.Label6.ForeColor = Color.Black
            Form1.Label7.ForeColor = Color.Black
            Form1.Label9.ForeColor = Color.Black
            Form1.Label11.ForeColor = Color.Black
            Form1.Label12.ForeColor = Color.Black
            Form1.Label13.ForeColor = Color.Black
            Form1.PictureBox3.Visible = True
            Form1.PictureBox2.Visible = False
            Form1.PictureBox4.Visible = False
            Form1.PictureBox5.Visible = False
            Form1.PictureBox6.Visible = False
            Form1.PictureBox7.Visible = False
        End If
        If next_prayer = "Asr" Then
            Form1.Label5.ForeColor = Color.Red
            Form1.Label11.ForeColor = Color.Red

            Form1.Label2.ForeColor = Color.Black
            Form1.Label8.ForeColor = Color.Black

            Form1.Label4.ForeColor = Color.Black
            Form1.Label3.ForeColor = Color.Black
            Form1.Label6.ForeColor = Color.Black
            Form1.Label7.ForeColor = Color.Black
            Form1.Label10.ForeColor = Color.Black
            Form1.Label9.ForeColor = Color.Black
            Form1.Label12.ForeColor = Color.Black
            Form1.Label13.ForeColor = Color.Black
            Form1.PictureBox4.Visible = True
            Form1.PictureBox2.Visible = False
            Form1.PictureBox3.Visible = False
            Form1.PictureBox5.Visible = False
            Form1.PictureBox6.Visible = False
            Form1.PictureBox7.Visible = False
        End If
        If next_prayer = "Maghrib" Then
            Form1.Label6.ForeColor = Color.Red
            Form1.Label12.ForeColor = Color.Red
            Form1.Label2.ForeColor = Color.Black
            Form1.Label8.ForeColor = Color.Black
            Form1.Label4.ForeColor = Color.Black
            Form1.Label5.ForeColor = Color.Black
            Form1.Label3.ForeColor = Color.Black
            Form1.Label7.ForeColor = Color.Black
            Form1.Label10.ForeColor = Color.Black
            Form1.Label11.ForeColor = Color.Black
            Form1.Label9.ForeColor = Color.Black
            Form1.Label13.ForeColor = Color.Black
            Form1.PictureBox5.Visible = True
            Form1.PictureBox2.Visible = False
            Form1.PictureBox3.Visible = False
            Form1.PictureBox4.Visible = False
            Form1.PictureBox6.Visible = False
            Form1.PictureBox7.Visible = False
        End If
        If next_prayer = "Isha" Then
            Form1.Label7.ForeColor = Color.Red
            Form1.Label13.ForeColor = Color.Red
            Form1.Label2.ForeColor = Color.Black
            Form1.Label8.ForeColor = Color.Black
            Form1.Label4.ForeColor = Color.Black
            Form1.Label5.ForeColor = Color.Black
            Form1.Label6.ForeColor = Color.Black

            Form1.Label3.ForeColor = Color.Black
            Form1.Label10.ForeColor = Color.Black
            Form1.Label11.ForeColor = Color.Black
            Form1.Label12.ForeColor = Color.Black
            Form1.Label9.ForeColor = Color.Black
            Form1.PictureBox6.Visible = True
            Form1.PictureBox2.Visible = False
            Form1.PictureBox3.Visible = False
            Form1.PictureBox4.Visible = False
            Form1.PictureBox5.Visible = False
            Form1.PictureBox7.Visible = False
        End If


    End Sub
    ''' <summary>
    ''' Rewrites Label8 to Label13 from 24-hour "H:MM" to "hh:mm AM" or "hh:mm PM". The hour text is
    ''' compared with numbers, so it is converted numerically. "15:07" becomes "03:07 PM", "23:10"
    ''' becomes "11:10 PM", "12:30" becomes "12:30 PM" and "0:45" becomes "00:45 AM". The minutes
    ''' keep all text after ":", so running this again on its own output appends a second suffix.
    ''' </summary>
    Public Sub Time_Correction_AM_PM()
        Dim st As String
        Dim hour As String
        Dim min As String
        Dim x As Integer

        st = Form1.Label8.Text
        x = st.IndexOf(":")

        ' Substring throws when the label has no ":", because IndexOf then returns -1.
        hour = st.Substring(0, x)
        min = st.Substring(x + 1)

        If hour < 12 Then

            ' Hours below 10 get a leading zero. Hour 0 stays "00" rather than becoming 12, and
            ' Prayer_Time_Remains still reads it as 0 because it is not 12.
            If hour < 10 Then
                Form1.Label8.Text = "0" & hour & ":" & min & " AM"
            Else
                Form1.Label8.Text = hour & ":" & min & " AM"
            End If

        End If

        If hour = 12 Then Form1.Label8.Text = hour & ":" & min & " PM"

        If hour > 12 Then
            ' An hour under 22 leaves a 12-hour value below 10, so it is padded: 13 to 21 become
            ' "01" to "09".
            If hour < 22 Then
                Form1.Label8.Text = "0" & hour - 12 & ":" & min & " PM"
            Else
                Form1.Label8.Text = hour - 12 & ":" & min & " PM"
            End If

        End If
        ' Same conversion for the sunrise text in Label9, and below for Label10 to Label13.
        st = Form1.Label9.Text
        x = st.IndexOf(":")
        hour = st.Substring(0, x)
        min = st.Substring(x + 1)

        If hour < 12 Then

            If hour < 10 Then
                Form1.Label9.Text = "0" & hour & ":" & min & " AM"
            Else
                Form1.Label9.Text = hour & ":" & min & " AM"
            End If

        End If

        If hour = 12 Then Form1.Label9.Text = hour & ":" & min & " PM"

        If hour > 12 Then
            If hour < 22 Then
                Form1.Label9.Text = "0" & hour - 12 & ":" & min & " PM"
            Else
                Form1.Label9.Text = hour - 12 & ":" & min & " PM"
            End If

        End If

        st = Form1.Label10.Text
        x = st.IndexOf(":")
        hour = st.Substring(0, x)
        min = st.Substring(x + 1)

        If hour < 12 Then

            If hour < 10 Then
                Form1.Label10.Text = "0" & hour & ":" & min & " AM"
            Else
                Form1.Label10.Text = hour & ":" & min & " AM"
            End If

        End If

        If hour = 12 Then Form1.Label10.Text = hour & ":" & min & " PM"

        If hour > 12 Then
            If hour < 22 Then
                Form1.Label10.Text = "0" & hour - 12 & ":" & min & " PM"
            Else
                Form1.Label10.Text = hour - 12 & ":" & min & " PM"
            End If

        End If

        st = Form1.Label11.Text
        x = st.IndexOf(":")
        hour = st.Substring(0, x)
        min = st.Substring(x + 1)

        If hour < 12 Then

            If hour < 10 Then
                Form1.Label11.Text = "0" & hour & ":" & min & " AM"
            Else
                Form1.Label11.Text = hour & ":" & min & " AM"
            End If

        End If

        If hour = 12 Then Form1.Label11.Text = hour & ":" & min & " PM"

        If hour > 12 Then
            If hour < 22 Then
                Form1.Label11.Text = "0" & hour - 12 & ":" & min & " PM"
            Else
                Form1.Label11.Text = hour - 12 & ":" & min & " PM"
            End If

        End If

        st = Form1.Label12.Text
        x = st.IndexOf(":")
        hour = st.Substring(0, x)
        min = st.Substring(x + 1)

        If hour < 12 Then

            If hour < 10 Then
                Form1.Label12.Text = "0" & hour & ":" & min & " AM"
            Else
                Form1.Label12.Text = hour & ":" & min & " AM"
            End If

        End If

        If hour = 12 Then Form1.Label12.Text = hour & ":" & min & " PM"

        If hour > 12 Then
            If hour < 22 Then
                Form1.Label12.Text = "0" & hour - 12 & ":" & min & " PM"
            Else
                Form1.Label12.Text = hour - 12 & ":" & min & " PM"
            End If

        End If

        st = Form1.Label13.Text
        x = st.IndexOf(":")
        hour = st.Substring(0, x)
        min = st.Substring(x + 1)

        If hour < 12 Then

            If hour < 10 Then
                Form1.Label13.Text = "0" & hour & ":" & min & " AM"
            Else
                Form1.Label13.Text = hour & ":" & min & " AM"
            End If

        End If

        If hour = 12 Then Form1.Label13.Text = hour & ":" & min & " PM"

        If hour > 12 Then
            If hour < 22 Then
                Form1.Label13.Text = "0" & hour - 12 & ":" & min & " PM"
            Else
                Form1.Label13.Text = hour - 12 & ":" & min & " PM"
            End If

        End If
    End Sub
    ''' <summary>
    ''' Finds the bearing from the TextBox1 and TextBox2 position to the fixed point LatS, LonS, in
    ''' degrees east of true north. It shows the bearing in Label24 and Label50 and moves
    ''' PictureBox8 to that direction on a circle. Both longitudes use a reversed sign with east
    ''' negative, which is why LonS is stored negative and TextBox2 is multiplied by -1.
    ''' </summary>
    Public Sub Calculate_Qibla_Direction()

        Dim LatS As String = 21.45
        Dim LonS As String = "-39.75"
        Dim Lat As String
        Dim Lon As String
        Dim Qiblah As String

        Lat = Form1.TextBox1.Text
        Lon = Val(Form1.TextBox2.Text) * (-1)

        ' All four values become radians with the same pi value used elsewhere.
        LatS = LatS * 0.01746031746031746
        Lat = Lat * 0.01746031746031746
        LonS = LonS * 0.01746031746031746
        Lon = Lon * 0.01746031746031746


        ' Tangent of the initial bearing: the sine of the longitude difference over cos(lat) times
        ' tan(target lat) minus sin(lat) times cos(longitude difference). For Amman (31.96, 35.95)
        ' the longitude difference is 3.8 degrees, and the ratio is about 0.0663 / -0.1949 =
        ' -0.340.
        Qiblah = Math.Sin(Lon - LonS) / (Math.Cos(Lat) * Math.Tan(LatS) - Math.Sin(Lat) * Math.Cos(Lon - LonS))


        ' Atan returns only -90 to 90 degrees, so the quadrant is restored below after rounding to
        ' two decimals.
        Qiblah = Math.Atan(Qiblah)
        Qiblah = Qiblah * 57.27272727272727
        Qiblah = Math.Round(Qiblah * 100) / 100
        ' The side of the longitude difference and the sign of the Atan result pick the quadrant.
        ' For Amman, Lon is greater than LonS, so -18.77 becomes 180 - 18.77 = 161.23.
        If Val(Lon) > Val(LonS) Then
            If Val(Qiblah) < 0 Then
                Qiblah = 180 + Qiblah
            Else
                Qiblah = Qiblah
            End If
        Else
            If Val(Qiblah) > 0 Then
                Qiblah = 180 + Qiblah
            Else
                Qiblah = 360 + Qiblah
            End If
        End If

        Form1.Label24.Text = "Qiblah is " + Qiblah + "° E from true N"
        Form1.Label50.Text = Qiblah & "°"
        Dim QA As String

        ' QA is the bearing turned into an angle counted counter-clockwise from east. The picture
        ' is placed 90 pixels from the centre (103, 90), and y is subtracted because screen y
        ' grows downward. Bearing 0 puts the picture at (103, 0), and bearing 90 puts it at (193,
        ' 90).
        QA = (90 - Qiblah) * 0.01746031746031746
        Dim L1 As String = 90
        Dim y2 As String
        Dim y1 As String

        y1 = Math.Sin(QA) * L1
        y2 = Math.Cos(QA) * L1


        Dim Xx As String = 121 + y2 - 18
        Dim Yy As String = 110 - y1 - 20
        ' New Point takes Integers, so the text coordinates are converted and rounded to whole
        ' pixels.
        Form1.PictureBox8.Location = New Point(Xx, Yy)


    End Sub
    ''' <summary>
    ''' Places the Label34 marker on the world map picture. Latitude becomes 0 to 180 from north to
    ''' south, and longitude becomes 0 to 360 eastward from -180, before each is scaled to pixels.
    ''' Latitude 0 and longitude 0 give X = 2 + 180 * 0.65556 - 15.5 = 104.5 and Y = 57 + 90 *
    ''' 0.72222 - 9 = 113.
    ''' </summary>
    Public Sub Locate_Place_On_Map()

        Dim Lat As String = Val(Form1.TextBox1.Text)
        Dim Lon As String = Val(Form1.TextBox2.Text)

        ' Either sign gets the same shift, so the sign test does not change the result.
        If Lat > 0 Then
            Lat = 90 - Lat
        Else
            Lat = 90 - Lat
        End If
        If Lon > 0 Then
            Lon = 180 + Lon
        Else
            Lon = 180 + Lon
        End If

        Dim Xx As String = 2 + Lon * 0.6555555555555556 - 8.5 - 7
        Dim Yy As String = 57 + Lat * 0.7222222222222222 - 9

        Form1.Label34.Location = New Point(Xx, Yy)



    End Sub
    ''' <summary>
    ''' Each call flips PictureBox8. It flips Label34 only while the map PictureBox9 is shown, so
    ''' repeated calls make the markers appear and disappear in turn.
    ''' </summary>
    Public Sub Location_Indecator()
        If Form1.PictureBox9.Visible = True Then

            If Form1.Label34.Visible = True Then Form1.Label34.Visible = False Else Form1.Label34.Visible = True

        End If
        If Form1.PictureBox8.Visible = True Then Form1.PictureBox8.Visible = False Else Form1.PictureBox8.Visible = True
    End Sub
    '*******************************************************************

    '*******************************************************************
    Public Sub Change_Location()

        ' Acts on the ComboBox3 position in the order Add_Builtin_Locations adds items. Index 0
        ' clears the fields for a new entry and shows Panel1, and indexes 2 to 5 load fixed
        ' coordinates, altitude and zone. Anything above 5 is a saved location read from the file.
        ' Index 1 has no branch here.
        If Form1.ComboBox3.SelectedIndex = 0 Then
            Form1.Panel1.Visible = True
            Form1.PictureBox9.Visible = False
            Form1.Label34.Visible = False
            Form1.Panel6.Visible = False
            Form1.TextBox4.Text = "New Location"
            ' Setting ComboBox1.Text selects the matching zone item, and Prayer_Time_Calculation
            ' reads SelectedIndex, so these texts must match the list items exactly.
            Form1.ComboBox1.Text = "GMT"
            Form1.Label27.Text = "Latitude: 0.00 ° N"
            Form1.Label33.Text = "Longitude: 0.00 ° E"
            Form1.TextBox1.Text = "0.00"
            Form1.TextBox2.Text = "0.00"
            Form1.TextBox3.Text = "0.00"
        End If

        If Form1.ComboBox3.SelectedIndex = 2 Then

            Form1.Panel1.Visible = False
            Form1.PictureBox9.Visible = True
            Form1.Label34.Visible = True
            Form1.Panel6.Visible = True

            Form1.TextBox1.Text = "40.12"
            Form1.TextBox2.Text = "-88.26"
            Form1.TextBox3.Text = "233"
            ' The combo's own text becomes the location name, which the calculation copies into
            ' Label1.
            Form1.TextBox4.Text = Form1.ComboBox3.Text
            Form1.ComboBox1.Text = "GMT -6"

            ' Positive values read N or E, while zero and negative values read S or W, shown as
            ' absolute values.
            If Val(Form1.TextBox1.Text) > 0 Then Form1.Label27.Text = "Latitude: " & Math.Abs(Val(Form1.TextBox1.Text)) & "° N" Else Form1.Label27.Text = "Latitude: " & Math.Abs(Val(Form1.TextBox1.Text)) & "° S"
            If Val(Form1.TextBox2.Text) > 0 Then Form1.Label33.Text = "Longitude: " & Math.Abs(Val(Form1.TextBox2.Text)) & "° E" Else Form1.Label33.Text = "Longitude: " & Math.Abs(Val(Form1.TextBox2.Text)) & "° W"

            ' Map marker, prayer times and Qibla are all recomputed from the text boxes just
            ' filled.
            Locate_Place_On_Map()
            Prayer_Time_Calculation()
            Calculate_Qibla_Direction()

        End If
        If Form1.ComboBox3.SelectedIndex = 3 Then

            Form1.Panel1.Visible = False
            Form1.PictureBox9.Visible = True
            Form1.Label34.Visible = True
            Form1.Panel6.Visible = True
            Form1.TextBox1.Text = "31.777994"
            Form1.TextBox2.Text = "35.235337"
            Form1.TextBox3.Text = "759"
            Form1.TextBox4.Text = Form1.ComboBox3.Text
            Form1.ComboBox1.Text = "GMT +2"

            If Val(Form1.TextBox1.Text) > 0 Then Form1.Label27.Text = "Latitude: " & Math.Abs(Val(Form1.TextBox1.Text)) & "° N" Else Form1.Label27.Text = "Latitude: " & Math.Abs(Val(Form1.TextBox1.Text)) & "° S"
            If Val(Form1.TextBox2.Text) > 0 Then Form1.Label33.Text = "Longitude: " & Math.Abs(Val(Form1.TextBox2.Text)) & "° E" Else Form1.Label33.Text = "Longitude: " & Math.Abs(Val(Form1.TextBox2.Text)) & "° W"

            Locate_Place_On_Map()
            Prayer_Time_Calculation()
            Calculate_Qibla_Direction()

        End If
        If Form1.ComboBox3.SelectedIndex = 4 Then

            Form1.Panel1.Visible = False
            Form1.PictureBox9.Visible = True
            Form1.Label34.Visible = True
            Form1.Panel6.Visible = True
            Form1.TextBox1.Text = "31.96"
            Form1.TextBox2.Text = "35.95"
            Form1.TextBox3.Text = "773"
            Form1.TextBox4.Text = Form1.ComboBox3.Text
            Form1.ComboBox1.Text = "GMT +2"

            If Val(Form1.TextBox1.Text) > 0 Then Form1.Label27.Text = "Latitude: " & Math.Abs(Val(Form1.TextBox1.Text)) & "° N" Else Form1.Label27.Text = "Latitude: " & Math.Abs(Val(Form1.TextBox1.Text)) & "° S"
            If Val(Form1.TextBox2.Text) > 0 Then Form1.Label33.Text = "Longitude: " & Math.Abs(Val(Form1.TextBox2.Text)) & "° E" Else Form1.Label33.Text = "Longitude: " & Math.Abs(Val(Form1.TextBox2.Text)) & "° W"


            Locate_Place_On_Map()
            Prayer_Time_Calculation()
            Calculate_Qibla_Direction()

        End If
        If Form1.ComboBox3.SelectedIndex = 5 Then

            Form1.Panel1.Visible = False
            Form1.PictureBox9.Visible = True
            Form1.Label34.Visible = True
            Form1.Panel6.Visible = True
            Form1.TextBox1.Text = "21.422368"
            Form1.TextBox2.Text = "39.826456"
            Form1.TextBox3.Text = "421"
            Form1.TextBox4.Text = Form1.ComboBox3.Text
            Form1.ComboBox1.Text = "GMT +3"

            If Val(Form1.TextBox1.Text) > 0 Then Form1.Label27.Text = "Latitude: " & Math.Abs(Val(Form1.TextBox1.Text)) & "° N" Else Form1.Label27.Text = "Latitude: " & Math.Abs(Val(Form1.TextBox1.Text)) & "° S"
            If Val(Form1.TextBox2.Text) > 0 Then Form1.Label33.Text = "Longitude: " & Math.Abs(Val(Form1.TextBox2.Text)) & "° E" Else Form1.Label33.Text = "Longitude: " & Math.Abs(Val(Form1.TextBox2.Text)) & "° W"


            Locate_Place_On_Map()
            Prayer_Time_Calculation()
            Calculate_Qibla_Direction()


        End If

        ' Saved locations follow the six built-in items, so index 6 upward is looked up by name in
        ' Pocket_Salah.brth.
        If Form1.ComboBox3.SelectedIndex > 5 Then
            get_location_info_from_file()
        End If

    End Sub

    ''' <summary>
    ''' Adds the current text boxes and ComboBox1 text as a new record. It copies the existing
    ''' records into a temporary file, appends the new one and replaces Pocket_Salah.brth with the
    ''' copy. A stored record whose name equals TextBox4 cancels the whole save and leaves the file
    ''' as it was. ComboBox3 is rebuilt afterwards.
    ''' </summary>
    Sub Save_New_Location()

        Dim Lat As String = Form1.TextBox1.Text
        Dim Lon As String = Form1.TextBox2.Text
        Dim Alt As String = Form1.TextBox3.Text
        Dim Saved_Lat As String
        Dim Saved_Lon As String
        Dim Saved_Name As String
        Dim Saved_GMT As String
        Dim Separator As String

        Dim Saved_Alt As String
        Dim loc As String = Form1.TextBox4.Text
        Dim GMT As String = Form1.ComboBox1.Text
        Dim file_yes_no As String
        Dim reader As System.IO.StreamReader
        Dim writer As System.IO.StreamWriter

        ' The file sits in the working directory and holds six-line records: latitude, longitude,
        ' altitude, name, GMT text, and a separator line.
        file_yes_no = "Pocket_Salah.brth"
        ' An empty file is created first so that the OpenText below has something to open.
        If System.IO.File.Exists(file_yes_no) = False Then
            Dim sw As System.IO.StreamWriter = System.IO.File.CreateText("Pocket_Salah.brth")
            sw.Close()
        End If


        writer = System.IO.File.CreateText("bkb1.bslh")
        reader = System.IO.File.OpenText("Pocket_Salah.brth")
        ' Reads the file in groups of six lines. ReadLine returns Nothing past the end, so a short
        ' final group is rewritten with empty lines.
        While (reader.Peek <> -1)
            Saved_Lat = reader.ReadLine()
            Saved_Lon = reader.ReadLine()
            Saved_Alt = reader.ReadLine()
            Saved_Name = reader.ReadLine()
            Saved_GMT = reader.ReadLine()
            Separator = reader.ReadLine()
            If Form1.TextBox4.Text = Saved_Name Then
                ' Both handles are closed and the temporary file is removed before returning, so
                ' Pocket_Salah.brth is untouched by a rejected save.
                reader.Close()
                writer.Close()
                System.IO.File.Delete("bkb1.bslh")
                MessageBox.Show("Location: " + Saved_Name + " is already exist, please chose different name", "Error", MessageBoxButtons.OK, MessageBoxIcon.Asterisk, MessageBoxDefaultButton.Button1)
                Form1.Label14.Text = "Lat."
                Exit Sub

            Else
                writer.WriteLine(Saved_Lat)
                writer.WriteLine(Saved_Lon)
                writer.WriteLine(Saved_Alt)
                writer.WriteLine(Saved_Name)
                writer.WriteLine(Saved_GMT)
                writer.WriteLine(Separator)
            End If
        End While


        reader.Close()
        ' The new record goes last, with the raw ComboBox1 text as its zone, so
        ' get_location_info_from_file can put it back into ComboBox1.Text.
        writer.WriteLine(Lat)
        writer.WriteLine(Lon)
        writer.WriteLine(Alt)
        writer.WriteLine(loc)
        writer.WriteLine(GMT)
        writer.WriteLine("----------")
        writer.Close()

        ' File.Copy without an overwrite flag fails if the target exists, so the original is
        ' deleted first. Between the two calls the records exist only in bkb1.bslh.
        System.IO.File.Delete("Pocket_Salah.brth")


        System.IO.File.Copy("bkb1.bslh", "Pocket_Salah.brth")
        System.IO.File.Delete("bkb1.bslh")

        ' Rebuilds ComboBox3 so the new name appears in the list.
        Add_Saved_Locations()
    End Sub
    ''' <summary>
    ''' Refills ComboBox3 with the six built-in entries and then one item per saved record, in file
    ''' order. Saved names therefore start at index 6, the threshold Change_Location checks. With no
    ''' file only the built-ins remain.
    ''' </summary>
    Sub Add_Saved_Locations()
        Form1.ComboBox3.Items.Clear()
        Add_Builtin_Locations()
        Dim reader As System.IO.StreamReader
        Dim FileName As String = "Pocket_Salah.brth"
        Dim Lat As String
        Dim Lon As String
        Dim Alt As String
        Dim Location_Name As String
        Dim GMT As String
        Dim Separator As String


        If System.IO.File.Exists(FileName) = False Then
            Exit Sub
        Else
            reader = System.IO.File.OpenText("Pocket_Salah.brth")
            While (reader.Peek <> -1)
                Lat = reader.ReadLine()
                Lon = reader.ReadLine()
                Alt = reader.ReadLine()
                Location_Name = reader.ReadLine()
                GMT = reader.ReadLine()
                Separator = reader.ReadLine()
                ' Only the name line of each six-line record is used here.
                Form1.ComboBox3.Items.Add(Location_Name)
            End While
            reader.Close()
        End If
    End Sub
    '------------------------------------------------------
    Sub get_location_info_from_file()
        ' Looks up the ComboBox3 text among the saved records and copies the match into the text
        ' boxes and the zone combo. It then shows the location view and recomputes the map, prayer
        ' times and Qibla. The scan does not stop at a match, so the last record with that name
        ' wins. With no file or no match, the current text box values are used as they are.
        Dim reader As System.IO.StreamReader
        Dim FileName As String = "Pocket_Salah.brth"
        Dim Separator As String
        Dim Lat As String
        Dim Lon As String
        Dim Alt As String
        Dim Location_Name As String
        Dim GMT As String


        If System.IO.File.Exists(FileName) = False Then
        Else
            reader = System.IO.File.OpenText("Pocket_Salah.brth")
            While (reader.Peek <> -1)
                Lat = reader.ReadLine()
                Lon = reader.ReadLine()
                Alt = reader.ReadLine()
                Location_Name = reader.ReadLine()
                GMT = reader.ReadLine()
                Separator = reader.ReadLine()
                If Form1.ComboBox3.Text = Location_Name Then
                    Form1.TextBox1.Text = Lat
                    Form1.TextBox2.Text = Lon
                    Form1.TextBox3.Text = Alt
                    Form1.TextBox4.Text = Location_Name
                    Form1.ComboBox1.Text = GMT
                    Form1.ComboBox3.Text = Location_Name
                End If
            End While


            reader.Close()
        End If
        Form1.Panel1.Visible = False
        Form1.PictureBox9.Visible = True
        Form1.Label34.Visible = True
        Form1.Panel6.Visible = True

        If Val(Form1.TextBox1.Text) > 0 Then Form1.Label27.Text = "Latitude: " & Math.Abs(Val(Form1.TextBox1.Text)) & "° N" Else Form1.Label27.Text = "Latitude: " & Math.Abs(Val(Form1.TextBox1.Text)) & "° S"
        If Val(Form1.TextBox2.Text) > 0 Then Form1.Label33.Text = "Longitude: " & Math.Abs(Val(Form1.TextBox2.Text)) & "° E" Else Form1.Label33.Text = "Longitude: " & Math.Abs(Val(Form1.TextBox2.Text)) & "° W"


        Locate_Place_On_Map()
        Prayer_Time_Calculation()
        Calculate_Qibla_Direction()

    End Sub
    ''' <summary>
    ''' The order here fixes the indexes Change_Location tests: 0 is a new location, 1 is GPS, and 2
    ''' to 5 are the fixed places.
    ''' </summary>
    Sub Add_Builtin_Locations()
        Form1.ComboBox3.Items.Add("Add New Location")
        Form1.ComboBox3.Items.Add("Show my location using GPS")
        Form1.ComboBox3.Items.Add("Champaign, IL, USA")
        Form1.ComboBox3.Items.Add("Jerusalem, Palestine")
        Form1.ComboBox3.Items.Add("Amman, Jordan")
        Form1.ComboBox3.Items.Add("Mecca, Saudi Arabia")

    End Sub
    '------------------------------------------------------
    Sub Delete_Location()
        ' Removes every record whose name equals the ComboBox3 text by copying the rest to
        ' bkb2.bslh and swapping that file in. The file is rewritten even when nothing matched.
        ' The built-in message appears when no record matched or the file is missing. After a
        ' deletion the fields, method and radio buttons are set to the index 2 values, and
        ' everything is recomputed.
        Dim reader As System.IO.StreamReader
        Dim writer As System.IO.StreamWriter


        Dim FileName As String = "Pocket_Salah.brth"
        Dim Lon As String
        Dim Alt As String

        Dim ATN_DONE As String = "No"
        Dim Lat As String
        Dim Location_Name As String
        Dim GMT As String
        Dim Separator As String

        If System.IO.File.Exists(FileName) = False Then
            ' A missing file means no saved records, so the selected name can only be a built-in
            ' one.
            MessageBox.Show("Can’t delete (" + Form1.ComboBox3.Text + ") because it is a built in location", "Error", MessageBoxButtons.OK, MessageBoxIcon.Asterisk, MessageBoxDefaultButton.Button1)
            Exit Sub
        End If

        writer = System.IO.File.CreateText("bkb2.bslh")
        reader = System.IO.File.OpenText("Pocket_Salah.brth")
        While (reader.Peek <> -1)
            Lat = reader.ReadLine()
            Lon = reader.ReadLine()
            Alt = reader.ReadLine()
            Location_Name = reader.ReadLine()
            GMT = reader.ReadLine()
            Separator = reader.ReadLine()
            If Form1.ComboBox3.Text = Location_Name Then
                ' The name is kept for the confirmation message, and the record is left out of the
                ' copy.
                ATN_DONE = Location_Name
            Else
                writer.WriteLine(Lat)
                writer.WriteLine(Lon)
                writer.WriteLine(Alt)
                writer.WriteLine(Location_Name)
                writer.WriteLine(GMT)
                writer.WriteLine(Separator)
            End If
        End While


        reader.Close()
        writer.Close()


        ' The original is deleted before the copy because File.Copy here does not overwrite.
        System.IO.File.Delete("Pocket_Salah.brth")
        System.IO.File.Copy("bkb2.bslh", "Pocket_Salah.brth")
        System.IO.File.Delete("bkb2.bslh")

        If ATN_DONE = "No" Then
            MessageBox.Show("Can’t delete (" + Form1.ComboBox3.Text + ") because it is a built in location", "Error", MessageBoxButtons.OK, MessageBoxIcon.Asterisk, MessageBoxDefaultButton.Button1)
        Else
            Form1.TextBox1.Text = "40.12"
            Form1.TextBox2.Text = "-88.26"
            Form1.TextBox3.Text = "233"
            Form1.TextBox4.Text = "Champaign, IL, USA"
            Form1.ComboBox1.Text = "GMT -6"
            Form1.ComboBox2.Text = "Islamic Society of North America (ISNA)"
            Form1.RadioButton1.Checked = True
            Form1.RadioButton3.Checked = True
            Form1.RadioButton6.Checked = True
            ' The list is rebuilt before recomputing so the deleted name is gone. ComboBox3.Text
            ' is set afterwards because rebuilding clears the items first.
            Add_Saved_Locations()
            Locate_Place_On_Map()
            Prayer_Time_Calculation()
            Calculate_Qibla_Direction()

            Form1.ComboBox3.Text = "Champaign, IL, USA"

            MessageBox.Show("(" + ATN_DONE + ") has been deleted", "Note", MessageBoxButtons.OK, MessageBoxIcon.Asterisk, MessageBoxDefaultButton.Button1)
        End If
    End Sub
    '##########################################################
    Sub Progress_Par()
        ' Sets ProgressBar1 to the share of the current interval that has passed, from 0 to 100.
        ' The interval runs from the previous time to the one whose time label Prayer_Time_Remains
        ' coloured red. The clock and the six labels are parsed exactly as in Prayer_Time_Remains,
        ' and a clock text without a space exits with the bar unchanged.
        Dim st As String
        Dim hour As String
        Dim min As String
        Dim x As String
        Dim y As String


        st = Now()
        y = st.IndexOf(" ")
        If y = -1 Then Exit Sub

        st = st.Substring(y)

        x = st.IndexOf(":")
        hour = st.Substring(0, x)
        st = st.Substring(x + 1)
        y = st.IndexOf(":")
        min = st.Substring(0, y)

        y = st.Length()
        x = st.Substring(y - 2)

        If x = "AM" Then
            If hour = 12 Then st = min / 60 Else st = hour + min / 60
        Else
            If hour = 12 Then st = hour + min / 60 Else st = hour + 12 + min / 60
        End If


        Dim time0 As String
        Dim time1 As String
        Dim time2 As String
        Dim time3 As String
        Dim time4 As String
        Dim time5 As String

        '*** from Fajer ***

        time0 = Form1.Label8.Text
        y = time0.Length
        x = time0.Substring(y - 2)

        y = time0.IndexOf(":")
        hour = time0.Substring(0, y)
        time0 = time0.Substring(y + 1)
        y = time0.IndexOf(" ")
        min = time0.Substring(0, y)
        If x = "AM" Then
            If hour = 12 Then time0 = 0 + min / 60 Else time0 = hour + min / 60
        Else
            If hour = 12 Then time0 = hour + min / 60 Else time0 = hour + 12 + min / 60
        End If

        '*** from Shrook ***
        time1 = Form1.Label9.Text
        y = time1.Length
        x = time1.Substring(y - 2)
        y = time1.IndexOf(":")
        hour = time1.Substring(0, y)
        time1 = time1.Substring(y + 1)
        y = time1.IndexOf(" ")
        min = time1.Substring(0, y)
        If x = "AM" Then
            If hour = 12 Then time1 = 0 + min / 60 Else time1 = hour + min / 60
        Else
            If hour = 12 Then time1 = hour + min / 60 Else time1 = hour + 12 + min / 60
        End If

        '*** from Zoher ***
        time2 = Form1.Label10.Text
        y = time2.Length
        x = time2.Substring(y - 2)
        y = time2.IndexOf(":")
        hour = time2.Substring(0, y)
        time2 = time2.Substring(y + 1)
        y = time2.IndexOf(" ")
        min = time2.Substring(0, y)
        If x = "AM" Then
            If hour = 12 Then time2 = 0 + min / 60 Else time2 = hour + min / 60
        Else
            If hour = 12 Then time2 = hour + min / 60 Else time2 = hour + 12 + min / 60
        End If

        '*** from Asr ***
        time3 = Form1.Label11.Text
        y = time3.Length
        x = time3.Substring(y - 2)
        y = time3.IndexOf(":")
        hour = time3.Substring(0, y)

        time3 = time3.Substring(y + 1)
        y = time3.IndexOf(" ")
        min = time3.Substring(0, y)
        If x = "AM" Then
            If hour = 12 Then time3 = 0 + min / 60 Else time3 = hour + min / 60
        Else
            If hour = 12 Then time3 = hour + min / 60 Else time3 = hour + 12 + min / 60
        End If

        '*** from Magrib ***
        time4 = Form1.Label12.Text
        y = time4.Length
        x = time4.Substring(y - 2)
        y = time4.IndexOf(":")
        hour = time4.Substring(0, y)
        time4 = time4.Substring(y + 1)
        y = time4.IndexOf(" ")
        min = time4.Substring(0, y)
        If x = "AM" Then
            If hour = 12 Then time4 = 0 + min / 60 Else time4 = hour + min / 60
        Else
            If hour = 12 Then time4 = hour + min / 60 Else time4 = hour + 12 + min / 60
        End If

        '*** from ISHA ***
        time5 = Form1.Label13.Text
        y = time5.Length
        x = time5.Substring(y - 2)
        y = time5.IndexOf(":")
        hour = time5.Substring(0, y)
        time5 = time5.Substring(y + 1)
        y = time5.IndexOf(" ")
        min = time5.Substring(0, y)

        If x = "AM" Then
            If hour = 12 Then time5 = 0 + min / 60 Else time5 = hour + min / 60
        Else
            If hour = 12 Then time5 = hour + min / 60 Else time5 = hour + 12 + min / 60
        End If

        Dim next_time_translated As String
        Dim progress As Int32


        ' Fajr's interval starts at the previous Isha and crosses midnight, so its length is 24 -
        ' Isha + Fajr. Late evening, with st after Fajr, counts from Isha directly, and after
        ' midnight 24 is added to st. With Isha at 20 and Fajr at 4.5 the length is 8.5. At 22
        ' that gives 2 * 100 / 8.5 = 23.5, stored as 24, and at 2 it gives 6 * 100 / 8.5 = 70.6,
        ' stored as 71.
        If Form1.Label8.ForeColor = Color.Red Then
            next_time_translated = 24 - time5 + time0
            If Val(st) > Val(time0) Then

                progress = (st - time5) * 100 / (next_time_translated)
            ElseIf Val(st) = Val(time0) Then
                progress = 100
            Else
                progress = (st + 24 - time5) * 100 / (next_time_translated)
            End If

        End If

        ' The other intervals run from the previous time on the same day, and subtracting the two
        ' strings converts both to numbers. For sunrise, 5:00 after a 4:30 Fajr and before a 6:00
        ' sunrise gives 0.5 * 100 / 1.5 = 33.
        If Form1.Label9.ForeColor = Color.Red Then
            next_time_translated = time1 - time0
            progress = Val(st - time0) * 100 / (next_time_translated)
        End If
        If Form1.Label10.ForeColor = Color.Red Then
            next_time_translated = time2 - time1
            progress = Val(st - time1) * 100 / (next_time_translated)
        End If
        If Form1.Label11.ForeColor = Color.Red Then
            next_time_translated = time3 - time2
            progress = Val(st - time2) * 100 / (next_time_translated)
        End If
        If Form1.Label12.ForeColor = Color.Red Then
            next_time_translated = time4 - time3
            progress = Val(st - time3) * 100 / (next_time_translated)
        End If
        If Form1.Label13.ForeColor = Color.Red Then
            next_time_translated = time5 - time4
            progress = Val(st - time4) * 100 / (next_time_translated)
        End If


        ' Clamps the value to 0 to 100 before it is written to ProgressBar1. If no time label is
        ' red, progress stays 0.
        If progress >= 100 Then progress = 100
        If progress <= 0 Then progress = 0

        Form1.ProgressBar1.Value = progress
    End Sub

    '####################################################
    Sub Add_Monthly_Information()

        ' Appends one ListBox1 row per day of the ComboBox4 month in the ComboBox5 year, each
        ' followed by a separator row, then returns DateTimePicker1 to today. Each row holds
        ' whatever Label8 to Label13 contain right after that day's DateTimePicker1 assignment.
        ' ListBox1 is not cleared here, so rows accumulate across calls.
        Dim Fromy As Integer
        Dim Toy As Integer

        Form1.Label39.Text = Form1.Label1.Text

        ' The month text is compared numerically. Text outside 1 to 12 leaves Toy at 0, and the
        ' loop adds nothing.
        If Form1.ComboBox4.Text = 1 Then
            Toy = 31
        End If
        If Form1.ComboBox4.Text = 2 Then
            ' February has 29 days only for the listed years, which are every fourth year across
            ' the listed span.
            If Form1.ComboBox5.Text = 2000 Or Form1.ComboBox5.Text = 2004 Or Form1.ComboBox5.Text = 2008 Or Form1.ComboBox5.Text = 2012 Or Form1.ComboBox5.Text = 2016 _
             Or Form1.ComboBox5.Text = 2020 Or Form1.ComboBox5.Text = 2024 Or Form1.ComboBox5.Text = 2028 Or Form1.ComboBox5.Text = 2032 Or Form1.ComboBox5.Text = 2036 _
             Or Form1.ComboBox5.Text = 2040 Or Form1.ComboBox5.Text = 2044 Or Form1.ComboBox5.Text = 2048 Or Form1.ComboBox5.Text = 2052 Or Form1.ComboBox5.Text = 2056 _
             Or Form1.ComboBox5.Text = 2060 Then
                Toy = 29
            Else
                Toy = 28
            End If

        End If

        If Form1.ComboBox4.Text = 3 Then
            Toy = 31
        End If
        If Form1.ComboBox4.Text = 4 Then
            Toy = 30
        End If
        If Form1.ComboBox4.Text = 5 Then
            Toy = 31
        End If
        If Form1.ComboBox4.Text = 6 Then
            Toy = 30
        End If
        If Form1.ComboBox4.Text = 7 Then
            Toy = 31
        End If
        If Form1.ComboBox4.Text = 8 Then
            Toy = 31
        End If
        If Form1.ComboBox4.Text = 9 Then
            Toy = 30
        End If
        If Form1.ComboBox4.Text = 10 Then
            Toy = 31
        End If
        If Form1.ComboBox4.Text = 11 Then
            Toy = 30
        End If
        If Form1.ComboBox4.Text = 12 Then
            Toy = 31
        End If

        For Fromy = 1 To Toy
            ' The date is built as month/day/year text and converted through the current culture,
            ' so its meaning depends on the culture's month and day order.
            Form1.DateTimePicker1.Value = Form1.ComboBox4.Text & "/" & Fromy & "/" & Form1.ComboBox5.Text
            Form1.ListBox1.Items.Add(Form1.DateTimePicker1.Value & ")  " + "{" + Form1.Label8.Text + "}  " + "{" + Form1.Label9.Text + "}  " + "{" + Form1.Label10.Text + "}  " + "{" + Form1.Label11.Text + "}  " + "{" + Form1.Label12.Text + "}  " + "{" + Form1.Label13.Text + "}")
            Form1.ListBox1.Items.Add("          -------------------------------------------------------------------------------------------")
        Next
        Form1.DateTimePicker1.Value = Date.Today
    End Sub
    ''' <summary>
    ''' Writes Pocket_Salah_Annual.txt with one row per day of the current year, replacing any
    ''' earlier file. For each day it sets DateTimePicker1 and the daylight-saving radio buttons,
    ''' then copies Label8 to Label13 after a zero-padded MM/DD/YYYY date. The RadioButton3 and
    ''' RadioButton5 states are saved first and restored at the end, with DateTimePicker1 back at
    ''' today.
    ''' </summary>
    Sub Creat_update_annual_file()
        Dim x As Integer
        Dim y As Integer
        Dim Tod As Integer
        Dim Cur_Year As Integer = Year(Date.Today)

        Dim file_yes_no As String
        file_yes_no = "Pocket_Salah_Annual.txt"
        If System.IO.File.Exists(file_yes_no) = False Then
        Else
            System.IO.File.Delete("Pocket_Salah_Annual.txt")
        End If
        Dim writer As System.IO.StreamWriter
        Dim Ich As String
        Dim aa As String
        Dim VarDate As String

        writer = System.IO.File.CreateText("Pocket_Salah_Annual.txt")
        writer.WriteLine()
        writer.WriteLine()
        writer.WriteLine("                                        Pocket Salah V2.2")
        writer.WriteLine("                                 Written by Eng. Omar Nasser")
        writer.WriteLine()
        writer.WriteLine("                            " & Cur_Year & " annual prayer time for " + Form1.ComboBox3.Text)
        writer.WriteLine("                     Prayer calculation method: " + Form1.ComboBox2.Text)
        ' The daylight saving and Ramadan Isha choices are changed below and put back at the end.
        Dim Daylight_Saving As Boolean = Form1.RadioButton3.Checked
        Dim Ramadhan_Isha As Boolean = Form1.RadioButton5.Checked
        ' With method index 0, the Ramadan option is off for the whole file because RadioButton6
        ' gives Isha at Maghrib plus 1.5 hours. The header notes this; other methods get two blank
        ' lines instead, so the header keeps the same height.
        If Form1.ComboBox2.SelectedIndex = 0 Then
            Form1.RadioButton5.Checked = False
            Form1.RadioButton6.Checked = True
            writer.WriteLine("Please note, Ramadhan Isha prayer adjustment is not included")
            writer.WriteLine("in this calculation (adding 30 minutes to Isha prayer during Ramadhan month)")
        Else
            writer.WriteLine()
            writer.WriteLine()
        End If
        writer.WriteLine()
        writer.WriteLine("Date          Fajr      Sunrise     Zuhr       Asr      Maghrib    Isha")
        writer.WriteLine()


        For y = 1 To 12
            ' Days per month for the current year. February uses the same listed-year rule as
            ' Add_Monthly_Information.
            If y = 1 Then Tod = 31
            If y = 2 Then
                If Cur_Year = 2000 Or Cur_Year = 2004 Or Cur_Year = 2008 Or Cur_Year = 2012 Or Cur_Year = 2016 _
                 Or Cur_Year = 2020 Or Cur_Year = 2024 Or Cur_Year = 2028 Or Cur_Year = 2032 Or Cur_Year = 2036 _
                 Or Cur_Year = 2040 Or Cur_Year = 2044 Or Cur_Year = 2048 Or Cur_Year = 2052 Or Cur_Year = 2056 _
                 Or Cur_Year = 2060 Then
                    Tod = 29
                Else
                    Tod = 28
                End If

            End If

            If y = 3 Then Tod = 31
            If y = 4 Then Tod = 30
            If y = 5 Then Tod = 31
            If y = 6 Then Tod = 30
            If y = 7 Then Tod = 31
            If y = 8 Then Tod = 31
            If y = 9 Then Tod = 30
            If y = 10 Then Tod = 31
            If y = 11 Then Tod = 30
            If y = 12 Then Tod = 31

            For x = 1 To Tod
                Form1.DateTimePicker1.Value = y & "/" & x & "/" & Cur_Year
                ' Daylight saving is on only for dates between DateTimePicker2 and
                ' DateTimePicker3, both ends included. CheckBox1 turns it off for every day.
                Form1.RadioButton3.Checked = True
                Form1.RadioButton4.Checked = False
                If Form1.DateTimePicker1.Value.Date < Form1.DateTimePicker2.Value.Date Or Form1.DateTimePicker1.Value.Date > Form1.DateTimePicker3.Value.Date Then
                    Form1.RadioButton3.Checked = False
                    Form1.RadioButton4.Checked = True
                End If
                If Form1.CheckBox1.Checked = True Then
                    Form1.RadioButton3.Checked = False
                    Form1.RadioButton4.Checked = True
                End If
                ' Month and day are zero-padded so the date column keeps one width: 3 becomes
                ' "03".
                If y >= 10 Then
                    Ich = y
                Else
                    Ich = "0" & y
                End If
                If x >= 10 Then
                    aa = x
                Else
                    aa = "0" & x
                End If

                VarDate = Ich & "/" & aa & "/" & Cur_Year

                writer.WriteLine(VarDate + "   " + Form1.Label8.Text + "   " + Form1.Label9.Text + "   " + Form1.Label10.Text + "   " + Form1.Label11.Text + "   " + Form1.Label12.Text + "   " + Form1.Label13.Text)
                writer.WriteLine()
            Next
        Next
        writer.Close()
        ' Restores the choices saved before the loop, each radio pair set both ways.
        Form1.RadioButton3.Checked = Daylight_Saving
        Form1.RadioButton4.Checked = Not Daylight_Saving
        Form1.RadioButton5.Checked = Ramadhan_Isha
        Form1.RadioButton6.Checked = Not Ramadhan_Isha
        Form1.DateTimePicker1.Value = Date.Today

    End Sub
    ''' <summary>
    ''' Stores seven lines in Pocket_Salah_Prop.brth. They are the Label1 location name, the
    ''' ComboBox2 method text, "Yes" or "No" for daylight saving and for the Ramadan Isha option,
    ''' "Shafi" or "Hanafi" for the Asr choice, and the two daylight-saving bound dates.
    ''' Load_Properties reads them back in the same order.
    ''' </summary>
    Sub Save_Properties()
        Dim loc As String = Form1.Label1.Text
        Dim CBox2 As String = Form1.ComboBox2.Text
        Dim Daylight_Saving As String
        Dim Ramadhan_Isha As String
        If Form1.RadioButton3.Checked = True Then Daylight_Saving = "Yes" Else Daylight_Saving = "No"
        If Form1.RadioButton5.Checked Then Ramadhan_Isha = "Yes" Else Ramadhan_Isha = "No"
        Dim asr_madhab As String
        If Form1.RadioButton1.Checked = True Then asr_madhab = "Shafi" Else asr_madhab = "Hanafi"
        ' The dates are stored as culture-formatted text and converted back by Load_Properties, so
        ' both steps need the same culture.
        Dim day1 As String = Form1.DateTimePicker2.Value
        Dim day2 As String = Form1.DateTimePicker3.Value
        Dim file_yes_no As String
        file_yes_no = "Pocket_Salah_Prop.brth"
        If System.IO.File.Exists(file_yes_no) = False Then
        Else
            System.IO.File.Delete("Pocket_Salah_Prop.brth")
        End If
        Dim writer As System.IO.StreamWriter

        writer = System.IO.File.CreateText("Pocket_Salah_Prop.brth")

        writer.WriteLine(loc)
        writer.WriteLine(CBox2)
        writer.WriteLine(Daylight_Saving)
        writer.WriteLine(Ramadhan_Isha)
        writer.WriteLine(asr_madhab)
        writer.WriteLine(day1)
        writer.WriteLine(day2)
        writer.Close()

    End Sub
    ''' <summary>
    ''' Reads Pocket_Salah_Prop.brth in groups of seven lines, in the Save_Properties order, and
    ''' applies each group. With several groups the last one wins, and a missing file changes
    ''' nothing.
    ''' </summary>
    Sub Load_Properties()
        Dim loc As String
        Dim CBox2 As String
        Dim Daylight_Saving As String
        Dim Ramadhan_Isha As String
        Dim asr_madhab As String
        Dim day1 As String
        Dim Day2 As String
        Dim reader As System.IO.StreamReader


        Dim FileName As String = "Pocket_Salah_Prop.brth"


        If System.IO.File.Exists(FileName) = False Then
        Else
            reader = System.IO.File.OpenText("Pocket_Salah_Prop.brth")
            While (reader.Peek <> -1)
                loc = reader.ReadLine()
                CBox2 = reader.ReadLine()
                Daylight_Saving = reader.ReadLine()
                Ramadhan_Isha = reader.ReadLine()
                asr_madhab = reader.ReadLine()
                day1 = reader.ReadLine()
                Day2 = reader.ReadLine()
                ' Both combo boxes are restored by text rather than by index.
                Form1.ComboBox3.Text = loc
                Form1.ComboBox2.Text = CBox2
                Form1.DateTimePicker2.Value = day1
                Form1.DateTimePicker3.Value = Day2
                ' Each radio pair is set both ways explicitly rather than relying on one button
                ' clearing the other.
                If Daylight_Saving = "Yes" Then
                    Form1.RadioButton3.Checked = True
                    Form1.RadioButton4.Checked = False
                Else
                    Form1.RadioButton4.Checked = True
                    Form1.RadioButton3.Checked = False
                End If
                If Ramadhan_Isha = "Yes" Then
                    Form1.RadioButton5.Checked = True
                    Form1.RadioButton6.Checked = False
                Else
                    Form1.RadioButton6.Checked = True
                    Form1.RadioButton5.Checked = False
                End If
                If asr_madhab = "Shafi" Then
                    Form1.RadioButton1.Checked = True
                    Form1.RadioButton2.Checked = False
                Else
                    Form1.RadioButton2.Checked = True
                    Form1.RadioButton1.Checked = False
                End If

            End While
            reader.Close()
        End If
    End Sub
    ''' <summary>
    ''' Parses a GGA sentence at the start of Form3.TextBox1 and a later RMC sentence, standard NMEA
    ''' text from a GPS receiver. It turns them into decimal latitude, longitude and altitude in
    ''' Form1. It derives the UTC offset by comparing the GPS UTC time with the computer's clock,
    ''' selects that offset in ComboBox1 and then recomputes. Text that does not start with "$GPGGA"
    ''' skips parsing and goes straight to the save question. Text shorter than six characters makes
    ''' Substring throw.
    ''' </summary>
    Sub Get_GPS_DADA()
        Dim gps_string As String = Form3.TextBox1.Text
        Dim x, y, z, x1, y1, z1, mi, sec_gmt_index, dot_index1, year_index, p1, p2 As Integer
        If gps_string.Substring(0, 6) = "$GPGGA" Then
            ' Each step takes the text up to the next comma as one field and drops it with its
            ' comma; a missing comma gives -1, and Substring then throws. The fields in order are
            ' sentence id, UTC hhmmss, latitude ddmm.mmmm, N/S, longitude dddmm.mmmm and E/W. Then
            ' come the quality indicator, satellite count, HDOP, altitude and altitude unit.
            x = gps_string.IndexOf(",")
            Dim sentence_id As String = gps_string.Substring(0, x)
            gps_string = gps_string.Substring(x + 1)

            y = gps_string.IndexOf(",")
            Dim gmt1 As String = gps_string.Substring(0, y)
            gps_string = gps_string.Substring(y + 1)

            z = gps_string.IndexOf(",")
            Dim latitude_val As String = gps_string.Substring(0, z)
            gps_string = gps_string.Substring(z + 1)

            x1 = gps_string.IndexOf(",")
            Dim north_south As String = gps_string.Substring(0, x1)
            gps_string = gps_string.Substring(x1 + 1)

            y1 = gps_string.IndexOf(",")
            Dim longitude_val As String = gps_string.Substring(0, y1)
            gps_string = gps_string.Substring(y1 + 1)

            z1 = gps_string.IndexOf(",")
            Dim west_east As String = gps_string.Substring(0, z1)
            gps_string = gps_string.Substring(z1 + 1)

            year_index = gps_string.IndexOf(",")
            Dim fix_quality As String = gps_string.Substring(0, year_index)
            gps_string = gps_string.Substring(year_index + 1)

            p1 = gps_string.IndexOf(",")
            Dim satellites As String = gps_string.Substring(0, p1)
            gps_string = gps_string.Substring(p1 + 1)

            p2 = gps_string.IndexOf(",")
            Dim hdop As String = gps_string.Substring(0, p2)
            gps_string = gps_string.Substring(p2 + 1)

            sec_gmt_index = gps_string.IndexOf(",")
            Dim altitude As String = gps_string.Substring(0, sec_gmt_index)
            gps_string = gps_string.Substring(sec_gmt_index + 1)

            dot_index1 = gps_string.IndexOf(",")
            Dim altitude_unit As String = gps_string.Substring(0, dot_index1)
            gps_string = gps_string.Substring(dot_index1 + 1)
            Dim latitude_length = latitude_val.Length
            Dim longitude_length = longitude_val.Length
            ' When the receiver reports no position, the coordinate fields are empty. The location
            ' is then reset to zero and ComboBox1 is set to index 13, which
            ' Prayer_Time_Calculation reads as offset 0.
            If latitude_length < 3 Or longitude_length < 3 Then
                Form1.TextBox1.Text = "0.00"
                Form1.TextBox2.Text = "0.00"
                Form1.TextBox3.Text = "0.00"
                Form1.ComboBox1.SelectedIndex = 13
                MessageBox.Show("No GPS fix!", "Note", MessageBoxButtons.OK, MessageBoxIcon.Asterisk, MessageBoxDefaultButton.Button1)
                Exit Sub
            End If

            ' Skipping "$GPRMC," and seven fields (time, status, latitude, N/S, longitude, E/W,
            ' speed) leaves the course field. The ddmmyy date follows its comma, and the two-digit
            ' year gets "20" in front.
            Dim rmc_index As Integer = gps_string.IndexOf("$GPRMC")
            gps_string = gps_string.Substring(rmc_index + 7)
            rmc_index = gps_string.IndexOf(",")
            gps_string = gps_string.Substring(rmc_index + 1)
            rmc_index = gps_string.IndexOf(",")
            gps_string = gps_string.Substring(rmc_index + 1)
            rmc_index = gps_string.IndexOf(",")
            gps_string = gps_string.Substring(rmc_index + 1)
            rmc_index = gps_string.IndexOf(",")
            gps_string = gps_string.Substring(rmc_index + 1)
            rmc_index = gps_string.IndexOf(",")
            gps_string = gps_string.Substring(rmc_index + 1)
            rmc_index = gps_string.IndexOf(",")
            gps_string = gps_string.Substring(rmc_index + 1)
            rmc_index = gps_string.IndexOf(",")
            gps_string = gps_string.Substring(rmc_index + 1)
            rmc_index = gps_string.IndexOf(",")
            Dim dayy1 As Integer = gps_string.Substring(rmc_index + 1, 2)
            Dim mon1 As Integer = gps_string.Substring(rmc_index + 3, 2)
            Dim year1 As Integer = "20" + gps_string.Substring(rmc_index + 5, 2)

            Dim latitude_degree, latitude_minute, longitude_degree, longitude_minute, latitude, longitude As String
            Dim utc_hour, utc_min, hr_sys, mon_sys, dy_sys, yr_sys, hour_sys As Integer
            Dim d1, d2, d3 As DateTime
            Dim t1 As Integer
            ' Today's day, month and year come from the computer clock.
            d1 = DateAndTime.Today()
            dy_sys = d1.Day
            d1 = DateAndTime.Today()
            mon_sys = d1.Month
            d1 = DateAndTime.Today()
            yr_sys = d1.Year


            ' Latitude keeps two degree digits and longitude three before the minutes. "3157.6000"
            ' gives 31 + 57.6 / 60 = 31.96, and "03557.0000" gives 35 + 57 / 60 = 35.95. S and W
            ' make the value negative.
            latitude_degree = latitude_val.Substring(0, 2)
            latitude_minute = latitude_val.Substring(2, latitude_length - 2)
            longitude_degree = longitude_val.Substring(0, 3)
            longitude_minute = longitude_val.Substring(3, longitude_length - 3)

            If north_south = "N" Then
                latitude = Val(latitude_degree) + (Val(latitude_minute) / 60)
            Else
                latitude = (Val(latitude_degree) + (Val(latitude_minute) / 60)) * -1
            End If
            '*****
            If west_east = "E" Then
                longitude = Val(longitude_degree) + (Val(longitude_minute) / 60)
            Else
                longitude = (Val(longitude_degree) + (Val(longitude_minute) / 60)) * -1
            End If
            ' Both values are rounded to four decimals before being written to TextBox1 and
            ' TextBox2.
            Form1.TextBox1.Text = Math.Round(latitude * 10000) / 10000
            Form1.TextBox2.Text = Math.Round(longitude * 10000) / 10000
            '*****
            If altitude = "" Then
                Form1.TextBox3.Text = 0
            Else
                ' In a GGA sentence the 9th field after the time is the altitude. Empty means 0.
                Form1.TextBox3.Text = altitude
            End If

            ' UTC hour and minute come from the first four digits of the hhmmss time field.
            utc_hour = gmt1.Substring(0, 2)
            utc_min = gmt1.Substring(2, 2)

            Dim if_true_pm As String
            Dim pm_am As String
            Dim pm_am_index As Integer

            ' The local clock text is parsed as in Prayer_Time_Remains. pm_am receives the hour
            ' text and hr_sys the minute, and hour_sys becomes the 24-hour hour.
            if_true_pm = Now()
            pm_am_index = if_true_pm.IndexOf(" ")
            if_true_pm = if_true_pm.Substring(pm_am_index)
            pm_am_index = if_true_pm.IndexOf(":")
            pm_am = if_true_pm.Substring(0, pm_am_index)
            if_true_pm = if_true_pm.Substring(pm_am_index + 1)
            mi = if_true_pm.IndexOf(":")
            hr_sys = if_true_pm.Substring(0, mi)
            pm_am_index = if_true_pm.Length
            Dim if_true_am As String = if_true_pm.Substring(pm_am_index - 2)
            If if_true_am = "AM" Then
                If pm_am = 12 Then
                    hour_sys = 0
                Else
                    hour_sys = pm_am
                End If
            Else
                If pm_am = 12 Then
                    hour_sys = pm_am
                Else
                    hour_sys = pm_am + 12
                End If

            End If

            ' d3 is the GPS UTC moment and d2 the local moment. Both are built as "year-month-day
            ' hour:minute:00" text and converted to DateTime.
            d3 = year1 & "-" & mon1 & "-" & dayy1 & " " & utc_hour & ":" & utc_min & ":00"
            d2 = yr_sys & "-" & mon_sys & "-" & dy_sys & " " & hour_sys & ":" & hr_sys & ":00"

            ' Local minus UTC in minutes: 11:30 local against 09:30 UTC on the same day gives 120,
            ' which is 2 hours.
            t1 = DateDiff(DateInterval.Minute, d3, d2)

            Dim gmt_date As String
            ' When daylight saving applies to the DateTimePicker1 date, one hour is removed,
            ' giving the standard offset the ComboBox1 list holds.
            If Form1.RadioButton3.Checked = True Then
                If Form1.DateTimePicker1.Value.Date < Form1.DateTimePicker2.Value.Date Or Form1.DateTimePicker1.Value.Date > Form1.DateTimePicker3.Value.Date Then
                    gmt_date = (t1 / 60)
                Else
                    gmt_date = (t1 / 60) - 1
                End If
            Else
                gmt_date = t1 / 60
            End If
            ' Only offsets in the list are accepted. Each maps to the index that
            ' Prayer_Time_Calculation turns back into the same offset, for example 2 to 15 and
            ' 5.75 to 22. A local clock one minute off gives 121 / 60 = 2.0167, which matches
            ' nothing, so the message is shown and the method returns without recomputing.
            If gmt_date = -12 Or gmt_date = -11 Or gmt_date = -10 Or gmt_date = -9 Or gmt_date = -8 Or gmt_date = -7 Or gmt_date = -6 Or gmt_date = -5 _
            Or gmt_date = -4 Or gmt_date = -3.5 Or gmt_date = -3 Or gmt_date = -2 Or gmt_date = -1 Or gmt_date = 0 Or gmt_date = 1 Or gmt_date = 2 Or gmt_date = 3 _
            Or gmt_date = 3.5 Or gmt_date = 4 Or gmt_date = 4.5 Or gmt_date = 5 Or gmt_date = 5.5 Or gmt_date = 5.75 Or gmt_date = 6 Or gmt_date = 6.5 Or gmt_date = 7 _
            Or gmt_date = 8 Or gmt_date = 9 Or gmt_date = 9.5 Or gmt_date = 10 Or gmt_date = 11 Or gmt_date = 12 Or gmt_date = 13 Then
                If gmt_date = -12 Then Form1.ComboBox1.SelectedIndex = 0
                If gmt_date = -11 Then Form1.ComboBox1.SelectedIndex = 1
                If gmt_date = -10 Then Form1.ComboBox1.SelectedIndex = 2
                If gmt_date = -9 Then Form1.ComboBox1.SelectedIndex = 3
                If gmt_date = -8 Then Form1.ComboBox1.SelectedIndex = 4
                If gmt_date = -7 Then Form1.ComboBox1.SelectedIndex = 5
                If gmt_date = -6 Then Form1.ComboBox1.SelectedIndex = 6
                If gmt_date = -5 Then Form1.ComboBox1.SelectedIndex = 7
                If gmt_date = -4 Then Form1.ComboBox1.SelectedIndex = 8
                If gmt_date = -3.5 Then Form1.ComboBox1.SelectedIndex = 9
                If gmt_date = -3 Then Form1.ComboBox1.SelectedIndex = 10
                If gmt_date = -2 Then Form1.ComboBox1.SelectedIndex = 11
                If gmt_date = -1 Then Form1.ComboBox1.SelectedIndex = 12
                If gmt_date = 0 Then Form1.ComboBox1.SelectedIndex = 13
                If gmt_date = 1 Then Form1.ComboBox1.SelectedIndex = 14
                If gmt_date = 2 Then Form1.ComboBox1.SelectedIndex = 15
                If gmt_date = 3 Then Form1.ComboBox1.SelectedIndex = 16
                If gmt_date = 3.5 Then Form1.ComboBox1.SelectedIndex = 17
                If gmt_date = 4 Then Form1.ComboBox1.SelectedIndex = 18
                If gmt_date = 4.5 Then Form1.ComboBox1.SelectedIndex = 19
                If gmt_date = 5 Then Form1.ComboBox1.SelectedIndex = 20
                If gmt_date = 5.5 Then Form1.ComboBox1.SelectedIndex = 21
                If gmt_date = 5.75 Then Form1.ComboBox1.SelectedIndex = 22
                If gmt_date = 6 Then Form1.ComboBox1.SelectedIndex = 23
                If gmt_date = 6.5 Then Form1.ComboBox1.SelectedIndex = 24
                If gmt_date = 7 Then Form1.ComboBox1.SelectedIndex = 25
                If gmt_date = 8 Then Form1.ComboBox1.SelectedIndex = 26
                If gmt_date = 9 Then Form1.ComboBox1.SelectedIndex = 27
                If gmt_date = 9.5 Then Form1.ComboBox1.SelectedIndex = 28
                If gmt_date = 10 Then Form1.ComboBox1.SelectedIndex = 29
                If gmt_date = 11 Then Form1.ComboBox1.SelectedIndex = 30
                If gmt_date = 12 Then Form1.ComboBox1.SelectedIndex = 31
                If gmt_date = 13 Then Form1.ComboBox1.SelectedIndex = 32
            Else
                MessageBox.Show("Please choose the right GMT time difference (ignore daytime saving) in the Location tab, then click Save Location to save/get the prayer time", "Note", MessageBoxButtons.OK, MessageBoxIcon.Asterisk, MessageBoxDefaultButton.Button1)
                Exit Sub
            End If
        End If
        ' This question is also reached when the text did not start with "$GPGGA". "No" shows the
        ' location view with the new coordinates and recomputes map, times and Qibla. "Yes"
        ' recomputes only the times and Qibla before switching back to Form1.
        Dim result_ As DialogResult = MessageBox.Show("Do you want to save this location?", "Question", MessageBoxButtons.YesNo, MessageBoxIcon.Question, MessageBoxDefaultButton.Button1)
        If result_ = DialogResult.No Then
            Form1.Panel1.Visible = False
            Form1.PictureBox9.Visible = True
            Form1.Label34.Visible = True
            Form1.Panel6.Visible = True
            If Val(Form1.TextBox1.Text) > 0 Then Form1.Label27.Text = "Latitude: " & Math.Abs(Val(Form1.TextBox1.Text)) & " ° N" Else Form1.Label27.Text = "Latitude: " & Math.Abs(Val(Form1.TextBox1.Text)) & " ° S"
            If Val(Form1.TextBox2.Text) > 0 Then Form1.Label33.Text = "Longitude: " & Math.Abs(Val(Form1.TextBox2.Text)) & " ° E" Else Form1.Label33.Text = "Longitude: " & Math.Abs(Val(Form1.TextBox2.Text)) & " ° W"

            Locate_Place_On_Map()
            Prayer_Time_Calculation()
            Calculate_Qibla_Direction()
            Form1.Show()
            Form3.Hide()
            MessageBox.Show("Done", "Note", MessageBoxButtons.OK, MessageBoxIcon.Asterisk, MessageBoxDefaultButton.Button1)
        Else
            Prayer_Time_Calculation()
            Calculate_Qibla_Direction()
            Form1.Show()
            Form3.Hide()
        End If

    End Sub
    ''' <summary>
    ''' Opens a map web search for the coordinates. The TextBox1 and TextBox2 text are joined with
    ''' "%2C", an encoded comma, and passed to Process.Start, which hands the address to the
    ''' system's default handler. The text is inserted as typed, and any exception is shown in a
    ''' message box.
    ''' </summary>
    Sub GoogleMap()

        Try

            Dim Latitude, Longitude As String
            Latitude = String.Empty
            Longitude = String.Empty
            Dim sb = "http://maps.google.com/maps?q="
            Latitude = Form1.TextBox1.Text
            sb += Latitude + "%2C"
            Longitude = Form1.TextBox2.Text
            sb += Longitude

            System.Diagnostics.Process.Start(sb)
        Catch ex As System.Exception
            MessageBox.Show(ex.Message.ToString(), "Error")

        End Try

    End Sub
    ''' <summary>
    ''' Starts ToggleInputPanel.exe from the working directory with a single-space argument when the
    ''' file exists, and shows a message otherwise.
    ''' </summary>
    Sub Start_External_Program()

        Dim FileName As String = "ToggleInputPanel.exe"

        If System.IO.File.Exists(FileName) = True Then
            Dim proc As New System.Diagnostics.Process
            proc.StartInfo.FileName = FileName
            proc.StartInfo.Arguments = " "
            proc.Start()
        Else
            MessageBox.Show("Keyboard.exe is missing!", "Error", MessageBoxButtons.OK, MessageBoxIcon.Asterisk, MessageBoxDefaultButton.Button1)
        End If
    End Sub
    ''' <summary>
    ''' If Form3's serial port is open, discards both its buffers, closes its base stream and closes
    ''' the port. Whether or not the port was open, it then resets the button text, the label
    ''' colours, the "******" placeholders and the received text in Form3.TextBox1.
    ''' </summary>
    Sub Stop_GPS()
        If Form3.SerialPort1.IsOpen = True Then
            Form3.SerialPort1.DiscardInBuffer()
            Form3.SerialPort1.DiscardOutBuffer()
            Form3.SerialPort1.BaseStream.Close()
            Form3.SerialPort1.Close()

            Form3.Button1.Text = "Start GPS"
            Form3.Button1.ForeColor = Color.Black

        Else
            Form3.Button1.Text = "Start GPS"
            Form3.Button1.ForeColor = Color.Black
        End If
        Form3.Label7.ForeColor = Color.Black
        Form3.Label8.ForeColor = Color.Black
        Form3.Label9.ForeColor = Color.Black
        Form3.Label11.ForeColor = Color.Black
        Form3.Label13.ForeColor = Color.Black
        Form3.Label15.ForeColor = Color.Black

        Form3.Label5.ForeColor = Color.Black
        Form3.Label6.ForeColor = Color.Black
        Form3.Label10.ForeColor = Color.Black
        Form3.Label12.ForeColor = Color.Black
        Form3.Label14.ForeColor = Color.Black
        Form3.Label16.ForeColor = Color.Black

        Form3.Label2.ForeColor = Color.Black
        Form3.Label3.ForeColor = Color.Black
        Form3.Button3.ForeColor = Color.Black

        Form3.Label3.Text = "******"
        Form3.Label7.Text = "******"
        Form3.Label8.Text = "******"
        Form3.Label9.Text = "******"
        Form3.Label11.Text = "******"
        Form3.Label13.Text = "******"
        Form3.Label15.Text = "******"

        Form3.TextBox1.Text = ""


    End Sub
End Module
