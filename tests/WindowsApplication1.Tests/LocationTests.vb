''' <summary>
''' Exercises the location list on the main window. It covers choosing a built-in place, saving new
''' places to Pocket_Salah.brth through the new-location panel, refusing duplicate names and deletes
''' of built-in places, and deleting a saved place. Each saved place takes six lines in the file:
''' latitude, longitude, altitude, name, GMT text and a dashed separator. Saved places follow the
''' six built-in entries, so the first one is item 6.
''' </summary>
Public Class LocationTests
    <Fact>
    Sub ChoosingABuiltInLocationShowsItsPlaceAndTimes()
        Run(Sub()
                Dim main As Form1 = Start()
                Dim fajr As String = main.Label8.Text
                ' Entry 3 is Jerusalem: its details replace Champaign's, Panel6 shows instead of
                ' the new-location panel, and the times are recalculated.
                main.ComboBox3.SelectedIndex = 3
                Assert.Equal("Jerusalem, Palestine", main.Label1.Text)
                Assert.Equal("759", main.TextBox3.Text)
                Assert.Equal("GMT +2", main.ComboBox1.Text)
                Assert.Equal("Latitude: 31.777994° N", main.Label27.Text)
                Assert.Equal("Longitude: 35.235337° E", main.Label33.Text)
                Assert.True(main.Panel6.Visible)
                Assert.False(main.Panel1.Visible)
                Assert.NotEqual(fajr, main.Label8.Text)
            End Sub)
    End Sub

    <Fact>
    Sub NewLocationIsSavedListedAndChosen()
        Run(Sub()
                Dim main As Form1 = Start()
                main.ComboBox3.SelectedIndex = 0
                Assert.True(main.Panel1.Visible)
                Assert.Equal("New Location", main.TextBox4.Text)
                Assert.Equal("GMT", main.ComboBox1.Text)
                AddLocation(main, "London")
                ' The file holds the text exactly as typed, so the longitude keeps its minus sign.
                Assert.Equal({"51.5", "-0.13", "11", "London", "GMT", "----------"}, File.ReadAllLines("Pocket_Salah.brth"))
                Assert.Equal("London", main.ComboBox3.Items(6))

                ' Going to Champaign and back reloads London from the file; the negative longitude
                ' is shown as west, and "GMT" is list item 13.
                main.ComboBox3.SelectedIndex = 2
                main.ComboBox3.SelectedIndex = 6
                Assert.Equal("51.5", main.TextBox1.Text)
                Assert.Equal("London", main.Label1.Text)
                Assert.Equal("Longitude: 0.13° W", main.Label33.Text)
                Assert.Equal(13, main.ComboBox1.SelectedIndex)
            End Sub)
    End Sub

    ' Tokyo shown, then "Add New Location": the panel's GMT falls back to "GMT" while the
    ' fields still hold Tokyo, and the times must stay as they were rather than turn negative.
    <Fact>
    Sub AddingANewLocationFromAPlaceFarEastKeepsTheTimes()
        Run(Sub()
                Dim main As Form1 = Start()
                AddLocation(main, "Tokyo", "35.68", "139.69", "GMT +9")
                main.ComboBox3.SelectedIndex = 2
                main.ComboBox3.SelectedIndex = 6
                ' Entry 0 while Tokyo's values are still loaded; the new-location panel sets its
                ' GMT to "GMT".
                main.ComboBox3.SelectedIndex = 0
                ' Lets the timer tick with these mixed values before the time labels are checked.
                Pump(1100)
                Assert.True(main.Visible)
                Assert.True(main.Panel1.Visible)
                For Each time As Label In {main.Label8, main.Label9, main.Label10, main.Label11, main.Label12, main.Label13}
                    Assert.Matches("^\d\d:\d\d (AM|PM)$", time.Text)
                Next
            End Sub)
    End Sub

    <Fact>
    Sub DuplicateNameIsRefusedAndTheFileKept()
        Run(Sub()
                Dim main As Form1 = Start()
                AddLocation(main, "London")
                ' The second London is refused with one error box, the file keeps its six lines
                ' and no bkb1.bslh is left.
                Dim boxes As List(Of String) = Answering(DialogResult.OK, Sub() AddLocation(main, "London"))
                Assert.Equal({"Error: Location: London is already exist, please chose different name"}, boxes)
                Assert.Equal(6, File.ReadAllLines("Pocket_Salah.brth").Length)
                Assert.False(File.Exists("bkb1.bslh"))
            End Sub)
    End Sub

    <Fact>
    Sub DeletingASavedLocationFallsBackToChampaign()
        Run(Sub()
                Dim main As Form1 = Start()
                AddLocation(main, "London")
                AddLocation(main, "Paris")
                main.ComboBox3.SelectedIndex = 6
                Dim boxes As List(Of String) = Answering(DialogResult.OK, Sub() main.Button4.PerformClick())
                Assert.Equal({"Note: (London) has been deleted"}, boxes)
                Assert.Equal("Paris", File.ReadAllLines("Pocket_Salah.brth")(3))
                ' After the delete the list has 7 items and Champaign is loaded again with its GMT
                ' -6.
                Assert.Equal(7, main.ComboBox3.Items.Count)
                Assert.Equal("Champaign, IL, USA", main.ComboBox3.Text)
                Assert.Equal("Champaign, IL, USA", main.Label1.Text)
                Assert.Equal("GMT -6", main.ComboBox1.Text)
            End Sub)
    End Sub

    <Fact>
    Sub BuiltInLocationsCannotBeDeleted()
        Run(Sub()
                Dim main As Form1 = Start()
                ' The message uses a typographic apostrophe, which must match exactly.
                Dim refusal As String = "Error: Can’t delete (Champaign, IL, USA) because it is a built in location"
                Assert.Equal({refusal}, Answering(DialogResult.OK, Sub() main.Button4.PerformClick()))
                AddLocation(main, "London")
                ' Entry 2 is refused even once a saved place exists, and the file keeps its six
                ' lines.
                main.ComboBox3.SelectedIndex = 2
                Assert.Equal({refusal}, Answering(DialogResult.OK, Sub() main.Button4.PerformClick()))
                Assert.Equal(6, File.ReadAllLines("Pocket_Salah.brth").Length)
            End Sub)
    End Sub
End Class
