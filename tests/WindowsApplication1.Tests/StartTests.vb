''' <summary>
''' Checks what the first start in an empty folder shows and that settings last to the next start.
''' The first test expects Champaign with GMT item 6, method item 3 and times in "hh:mm AM/PM" form.
''' The second changes the location, method, radio buttons and both date pickers, then closes the
''' window so that FormClosing saves them. It then opens a fresh main window and expects each value
''' back.
''' </summary>
Public Class StartTests
    <Fact>
    Sub FirstStartShowsChampaignWithDefaults()
        Run(Sub()
                Dim main As Form1 = Start()
                Assert.Equal("Champaign, IL, USA", main.Label1.Text)
                Assert.Equal("40.12", main.TextBox1.Text)
                Assert.Equal(6, main.ComboBox1.SelectedIndex)
                Assert.Equal(3, main.ComboBox2.SelectedIndex)
                Assert.True(main.RadioButton1.Checked)
                Assert.True(main.RadioButton4.Checked)
                Assert.True(main.RadioButton6.Checked)
                For Each time As Label In {main.Label8, main.Label9, main.Label10, main.Label11, main.Label12, main.Label13}
                    Assert.Matches("^\d\d:\d\d (AM|PM)$", time.Text)
                Next
            End Sub)
    End Sub

    <Fact>
    Sub SettingsAreKeptToTheNextStart()
        Run(Sub()
                Dim main As Form1 = Start()
                main.ComboBox3.SelectedIndex = 4
                main.ComboBox2.SelectedIndex = 1
                main.RadioButton2.Checked = True
                main.RadioButton4.Checked = True
                main.RadioButton5.Checked = True
                main.DateTimePicker2.Value = #3/27/2026#
                main.DateTimePicker3.Value = #10/30/2026#
                ' Closing raises FormClosing, which runs Save_Properties.
                main.Close()

                ' The default form instance was disposed by Close, so Start gets a new Form1, and
                ' its Load restores the saved values.
                main = Start()
                Assert.Equal("Amman, Jordan", main.ComboBox3.Text)
                Assert.Equal("Amman, Jordan", main.Label1.Text)
                Assert.Equal("31.96", main.TextBox1.Text)
                Assert.Equal("GMT +2", main.ComboBox1.Text)
                Assert.Equal(1, main.ComboBox2.SelectedIndex)
                Assert.True(main.RadioButton2.Checked)
                Assert.True(main.RadioButton4.Checked)
                Assert.True(main.RadioButton5.Checked)
                Assert.Equal(#3/27/2026#, main.DateTimePicker2.Value)
                Assert.Equal(#10/30/2026#, main.DateTimePicker3.Value)
            End Sub)
    End Sub
End Class
