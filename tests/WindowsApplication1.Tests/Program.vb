' What the tests share: each runs the program's own windows on a thread of its own, in a new
' empty working folder (the program keeps its files there), and answers the message boxes it meets.
<Assembly: CollectionBehavior(DisableTestParallelization:=True)>

Module Program

    ' Runs body on a new UI thread in a new empty working folder, then closes the windows.
    Sub Run(ByVal body As Action)
        Dim failure As Exception = Nothing
        Dim ui As New Thread(Sub()
                                 Dim folder As String = Path.Combine(Path.GetTempPath(), Path.GetRandomFileName())
                                 Directory.CreateDirectory(folder)
                                 Environment.CurrentDirectory = folder
                                 Try
                                     body()
                                 Catch ex As Exception
                                     failure = ex
                                 Finally
                                     WindowsApplication1.My.MyProject.Forms.Form3 = Nothing
                                     WindowsApplication1.My.MyProject.Forms.Form1 = Nothing
                                 End Try
                             End Sub)
        ui.SetApartmentState(ApartmentState.STA)
        ui.Start()
        ui.Join()
        If failure IsNot Nothing Then Throw New Exception(failure.ToString(), failure)
    End Sub

    ' Opens the main window as the program does at its start.
    Function Start() As Form1
        Dim main As Form1 = WindowsApplication1.My.MyProject.Forms.Form1
        main.Show()
        Application.DoEvents()
        Return main
    End Function

    Function Gps() As Form3
        Return WindowsApplication1.My.MyProject.Forms.Form3
    End Function

    ' Saves a new place through the location panel, as a user would.
    Sub AddLocation(ByVal main As Form1, ByVal name As String, Optional ByVal latitude As String = "51.5", Optional ByVal longitude As String = "-0.13", Optional ByVal gmt As String = "GMT")
        main.ComboBox3.SelectedIndex = 0
        main.TextBox1.Text = latitude
        main.TextBox2.Text = longitude
        main.TextBox3.Text = "11"
        main.TextBox4.Text = name
        main.ComboBox1.Text = gmt
        main.Button1.PerformClick()
    End Sub

    ' Lets the windows run (their timers tick) for the given time.
    Sub Pump(ByVal milliseconds As Integer)
        Dim until As Date = Date.Now.AddMilliseconds(milliseconds)
        While Date.Now < until
            Application.DoEvents()
            Thread.Sleep(20)
        End While
    End Sub

    ' Does the action, pressing answer on every message box it shows; returns "caption: text"
    ' of each box in order.
    Function Answering(ByVal answer As DialogResult, ByVal action As Action) As List(Of String)
        Dim seen As New List(Of String)
        Dim answered As New HashSet(Of Form)
        Dim clock As New System.Windows.Forms.Timer With {.Interval = 100}
        AddHandler clock.Tick, Sub()
                                   For Each box As Form In Application.OpenForms.Cast(Of Form)().ToArray()
                                       If box.GetType().Name = "MessageBoxForm" AndAlso answered.Add(box) Then
                                           Dim text As Object = box.GetType().GetField("msgbox_text", Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance).GetValue(box)
                                           seen.Add(box.Text & ": " & text)
                                           box.DialogResult = answer
                                       End If
                                   Next
                               End Sub
        clock.Start()
        Try
            action()
        Finally
            clock.Dispose()
        End Try
        Return seen
    End Function
End Module
