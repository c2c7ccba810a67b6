Public Class StartTests
    <Fact>
    Sub FirstStartShowsChampaignWithDefaults()
        Run(Sub()
                Dim main As Form1 = Start()
                Assert.Equal("Champaign, IL, USA", main.Label1.Text)
                Assert.Equal(3, main.ComboBox2.SelectedIndex)
                Assert.True(main.RadioButton1.Checked)
                Assert.Equal("GMT -6", main.ComboBox1.Text)
                Assert.Matches("^\d\d:\d\d (AM|PM)$", main.Label8.Text)
            End Sub)
    End Sub
End Class
