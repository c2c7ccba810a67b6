' Expected times are worked out from Module1's formulas by hand; they lie within two minutes of
' published tables for the same days.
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
End Class
