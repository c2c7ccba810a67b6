''' <summary>
''' Checks the two buttons that start something outside the window. The map button can only show an
''' error box here. The keyboard button reports Keyboard.exe missing until an executable
''' ToggleInputPanel.exe exists in the working folder.
''' </summary>
Public Class ExternalTests
    ' The browser cannot be reached here, so the error box is what is seen.
    <Fact>
    Sub GoogleMapTellsWhyTheBrowserDidNotOpen()
        Run(Sub()
                Dim main As Form1 = Start()
                Dim boxes As List(Of String) = Answering(DialogResult.OK, Sub() main.Button3.PerformClick())
                Assert.Single(boxes)
                Assert.StartsWith("Error: ", boxes(0))
            End Sub)
    End Sub

    <Fact>
    Sub KeyboardIsStartedFromTheWorkingFolderOrToldMissing()
        Run(Sub()
                Dim main As Form1 = Start()
                main.ComboBox3.SelectedIndex = 0
                Assert.Equal({"Error: Keyboard.exe is missing!"}, Answering(DialogResult.OK, Sub() main.Button2.PerformClick()))

                ' A shell script under the program's name writes toggled.txt, so the test can see
                ' that the program ran it; chmod makes it executable.
                File.WriteAllText("ToggleInputPanel.exe", "#!/bin/sh" & vbLf & "echo toggled > toggled.txt" & vbLf)
                Diagnostics.Process.Start("chmod", "+x ToggleInputPanel.exe").WaitForExit()
                main.Button2.PerformClick()
                ' The started process needs time to write its file.
                Pump(1000)
                Assert.True(File.Exists("toggled.txt"))
            End Sub)
    End Sub
End Class
