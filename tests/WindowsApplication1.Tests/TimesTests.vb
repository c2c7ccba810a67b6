' Expected times are worked out from Module1's formulas by hand; where the sun reaches each angle
' they lie within two minutes of published tables for the same days.
Public Class TimesTests
    Private Shared Function Shown(ByVal main As Form1) As String()
        Return {main.Label8.Text, main.Label9.Text, main.Label10.Text, main.Label11.Text, main.Label12.Text, main.Label13.Text}
    End Function

    <Fact>
    Sub TimesFollowPlaceDayMethodAsrSchoolAndRamadan()
        Run(Sub()
                Dim main As Form1 = Start()
                main.ComboBox3.SelectedIndex = 5
                main.DateTimePicker1.Value = #3/21/2026#
                main.RadioButton4.Checked = True
                main.ComboBox2.SelectedIndex = 0
                Assert.Equal({"05:07 AM", "06:22 AM", "12:29 PM", "03:53 PM", "06:35 PM", "08:05 PM"}, Shown(main))

                main.RadioButton2.Checked = True
                main.RadioButton5.Checked = True
                Assert.Equal({"05:07 AM", "06:22 AM", "12:29 PM", "04:50 PM", "06:35 PM", "08:35 PM"}, Shown(main))
            End Sub)
    End Sub

    <Fact>
    Sub DaylightSavingAddsAnHourFromItsFirstToItsLastDay()
        Run(Sub()
                Dim main As Form1 = Start()
                main.ComboBox3.SelectedIndex = 4
                main.ComboBox2.SelectedIndex = 1
                main.DateTimePicker2.Value = #3/27/2026#
                main.DateTimePicker3.Value = #6/21/2026#
                main.DateTimePicker1.Value = #6/21/2026#
                main.RadioButton3.Checked = True
                Assert.Equal({"03:50 AM", "05:25 AM", "12:38 PM", "04:18 PM", "07:50 PM", "09:19 PM"}, Shown(main))

                main.RadioButton4.Checked = True
                Assert.Equal({"02:50 AM", "04:25 AM", "11:38 AM", "03:18 PM", "06:50 PM", "08:19 PM"}, Shown(main))

                main.RadioButton3.Checked = True
                main.DateTimePicker1.Value = #6/22/2026#
                Assert.Equal({"02:50 AM", "04:26 AM", "11:38 AM", "03:18 PM", "06:50 PM", "08:19 PM"}, Shown(main))
            End Sub)
    End Sub

    ' In June the noon sun stands north of Mecca's zenith, and the Asr shadow still adds the noon
    ' shadow's length. Sydney's June is winter, with short days.
    <Fact>
    Sub TimesWhereTheSunPassesNorthOfTheZenithOrInTheSouth()
        Run(Sub()
                Dim main As Form1 = Start()
                main.ComboBox3.SelectedIndex = 5
                main.ComboBox2.SelectedIndex = 1
                main.RadioButton4.Checked = True
                main.DateTimePicker1.Value = #6/21/2026#
                Assert.Equal("03:42 PM", main.Label11.Text)

                AddLocation(main, "Sydney", "-33.87", "151.21", "GMT +10")
                main.ComboBox3.SelectedIndex = 6
                Assert.Equal({"05:31 AM", "06:59 AM", "11:57 AM", "02:36 PM", "04:54 PM", "06:18 PM"}, Shown(main))
            End Sub)
    End Sub

    ' In London in June the sun never sinks 18 degrees, so Fajr and Isha fall at the lowest sun,
    ' solar midnight. With ISNA's 15 degrees Isha comes just before it, after 12 AM.
    <Fact>
    Sub FajrAndIshaWhereTwilightLastsAllNight()
        Run(Sub()
                Dim main As Form1 = Start()
                AddLocation(main, "London")
                main.ComboBox3.SelectedIndex = 6
                main.DateTimePicker2.Value = #3/29/2026#
                main.DateTimePicker3.Value = #10/24/2026#
                main.DateTimePicker1.Value = #6/21/2026#
                main.RadioButton3.Checked = True
                main.ComboBox2.SelectedIndex = 4
                Assert.Equal({"01:02 AM", "04:42 AM", "01:02 PM", "05:25 PM", "09:22 PM", "01:02 AM"}, Shown(main))

                main.ComboBox2.SelectedIndex = 3
                Assert.Equal("00:54 AM", main.Label13.Text)
                ' The countdown reads that early hour on its next tick.
                Pump(1100)
            End Sub)
    End Sub
End Class
