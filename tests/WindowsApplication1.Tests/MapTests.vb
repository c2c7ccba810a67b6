Public Class MapTests
    ' The bearing shown in Label50 and Label24 must lie in low..high, and the needle must sit
    ' 90 px from the dial centre (121, 110) in that direction.
    Private Shared Sub AssertQibla(ByVal main As Form1, ByVal low As Double, ByVal high As Double)
        Dim bearing As Double = Val(main.Label50.Text)
        Assert.InRange(bearing, low, high)
        Assert.Equal("Qiblah is " & bearing & "° E from true N", main.Label24.Text)
        Dim angle As Double = (90 - bearing) * Math.PI / 180
        Assert.InRange(main.PictureBox8.Left, CInt(121 + 90 * Math.Cos(angle) - 18) - 1, CInt(121 + 90 * Math.Cos(angle) - 18) + 1)
        Assert.InRange(main.PictureBox8.Top, CInt(110 - 90 * Math.Sin(angle) - 20) - 1, CInt(110 - 90 * Math.Sin(angle) - 20) + 1)
    End Sub

    ' The great-circle bearing from Amman to the code's target point (21.45 N, 39.75 E) is 161.21.
    <Fact>
    Sub QiblaBearingAndNeedle()
        Run(Sub()
                Dim main As Form1 = Start()
                main.ComboBox3.SelectedIndex = 4
                AssertQibla(main, 160.9, 161.5)
            End Sub)
    End Sub

    ' East of the target the bearing lies in the south-west for Tehran (about 218.7) and in the
    ' north-west for Jakarta (about 295.2).
    <Fact>
    Sub QiblaBearingForPlacesEastOfTheTarget()
        Run(Sub()
                Dim main As Form1 = Start()
                AddLocation(main, "Tehran", "35.69", "51.42", "GMT +3:30")
                AddLocation(main, "Jakarta", "-6.2", "106.85", "GMT +7")
                main.ComboBox3.SelectedIndex = 6
                AssertQibla(main, 218.4, 219)
                main.ComboBox3.SelectedIndex = 7
                AssertQibla(main, 294.9, 295.5)
            End Sub)
    End Sub

    ' 40.12 N 88.26 W on the 236 x 130 map at (2, 57): (2 + 91.74 * 0.6556 - 15.5, 57 + 49.88 *
    ' 0.7222 - 9). The marker blinks with each tick while the map is shown.
    <Fact>
    Sub MarkerStandsOnTheWorldMapAndBlinks()
        Run(Sub()
                Dim main As Form1 = Start()
                Assert.Equal(New Point(47, 84), main.Label34.Location)
                Assert.Same(main.PictureBox9.Parent, main.Label34.Parent)
                Dim shown As Boolean = main.Label34.Visible
                Pump(1100)
                Assert.NotEqual(shown, main.Label34.Visible)
            End Sub)
    End Sub
End Class
