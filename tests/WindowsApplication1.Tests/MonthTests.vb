' Expected times are worked out from Module1's formulas by hand (Amman, Muslim World League).
Public Class MonthTests
    <Fact>
    Sub MonthTableHasEveryDayWithItsOwnTimes()
        Run(Sub()
                Dim main As Form1 = Start()
                ' Entry 4 is Amman; method item 1 is the method used for the expected times.
                main.ComboBox3.SelectedIndex = 4
                main.ComboBox2.SelectedIndex = 1
                main.RadioButton4.Checked = True
                main.TabControl1.SelectedTab = main.TabPage4
                main.ComboBox4.Text = "2"
                main.ComboBox5.Text = "2024"
                ' Builds the table for February 2024 from the month and year boxes.
                main.Button5.PerformClick()
                Assert.Equal("Amman, Jordan", main.Label39.Text)
                ' February 2024 has 29 days and yields 58 items; item 18 is the row for 2/10, with
                ' the six times in braces.
                Assert.Equal(58, main.ListBox1.Items.Count)
                Assert.Equal("2/10/2024)  {05:02 AM}  {06:19 AM}  {11:51 AM}  {02:54 PM}  {05:22 PM}  {06:35 PM}", main.ListBox1.Items(18))
                ' Building the table leaves the day picker on today.
                Assert.Equal(Date.Today, main.DateTimePicker1.Value)

                main.ComboBox5.Text = "2025"
                main.Button5.PerformClick()
                Assert.Equal(56, main.ListBox1.Items.Count)
            End Sub)
    End Sub

    <Fact>
    Sub AnnualFileHasEveryDayWithTheExtraHourInItsRange()
        Run(Sub()
                Dim main As Form1 = Start()
                Dim year As Integer = Date.Today.Year
                main.ComboBox3.SelectedIndex = 4
                main.ComboBox2.SelectedIndex = 1
                ' A date picked in the picker keeps the time of day the picker started with.
                main.DateTimePicker2.Value = New Date(year, 2, 1, 10, 30, 0)
                ' Together with RadioButton3 this marks 1 to 10 February as the daylight-saving
                ' range, both ends included.
                main.DateTimePicker3.Value = New Date(year, 2, 10)
                main.RadioButton3.Checked = True
                main.TabControl1.SelectedTab = main.TabPage4
                main.Button6.PerformClick()
                Dim lines() As String = File.ReadAllLines("Pocket_Salah_Annual.txt")
                Assert.Contains(year & " annual prayer time for Amman, Jordan", lines(5))
                Assert.Equal(If(Date.IsLeapYear(year), 366, 365), lines.Count(Function(l) l Like "##/##/" & year & "*"))
                ' 15 January lies outside the range and 1 February inside it; 10 February's Fajr
                ' is 06:02, one hour after the 05:02 shown when the hour is left out.
                Assert.Contains("01/15/" & year & "   05:12 AM   06:33 AM   11:45 AM   02:34 PM   04:58 PM   06:15 PM", lines)
                Assert.Contains("02/01/" & year & "   06:07 AM   07:26 AM   12:50 PM   03:48 PM   06:14 PM   07:28 PM", lines)
                Assert.Contains("02/10/" & year & "   06:02 AM   07:19 AM   12:51 PM   03:54 PM   06:22 PM   07:35 PM", lines)
                Assert.Contains("02/11/" & year & "   05:01 AM   06:19 AM   11:51 AM   02:55 PM   05:23 PM   06:36 PM", lines)
                ' Writing the file does not change the chosen daylight-saving option.
                Assert.True(main.RadioButton3.Checked)

                ' With CheckBox1 checked the file leaves out the extra hour, so 10 February
                ' matches the month table's row.
                main.CheckBox1.Checked = True
                main.Button6.PerformClick()
                Assert.Contains("02/10/" & year & "   05:02 AM   06:19 AM   11:51 AM   02:54 PM   05:22 PM   06:35 PM", File.ReadAllLines("Pocket_Salah_Annual.txt"))

                ' The file's method-0 Isha leaves out the Ramadan half hour; the setting itself stays.
                main.ComboBox2.SelectedIndex = 0
                main.RadioButton5.Checked = True
                main.Button6.PerformClick()
                Assert.True(main.RadioButton5.Checked)
            End Sub)
    End Sub
End Class
