' Stand-in for Windows' ToggleInputPanel.exe, which shows or hides the touch keyboard. This
' machine has no touch keyboard, so it only says that it was asked to toggle it.
Module Program
    Sub Main()
        Console.WriteLine("ToggleInputPanel stand-in: the input panel was toggled.")
    End Sub
End Module
