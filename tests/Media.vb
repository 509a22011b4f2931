Imports System.Reflection

<Assembly: CollectionBehavior(DisableTestParallelization:=True)>

''' <summary>
''' Test helpers: music files made by ffmpeg in a new temporary folder, and Form1 driven the way a
''' user drives it, with its modal dialogs answered from a timer.
''' </summary>
Module Media

    Function NewFolder() As String
        Dim folder As String = Path.Combine(Path.GetTempPath(), Path.GetRandomFileName())
        Directory.CreateDirectory(folder)
        Return folder
    End Function

    ''' <summary>One second of tone in the file, with ffmpeg's arguments for its format and tags.</summary>
    Function Make(ByVal folder As String, ByVal name As String, ByVal args As String) As String
        Dim file As String = Path.Combine(folder, name)
        Dim p As Process = Process.Start(New ProcessStartInfo("ffmpeg", "-v error -y -f lavfi -i sine=duration=1 " & args & " """ & file & """") With {.UseShellExecute = False})
        p.WaitForExit()
        Assert.Equal(0, p.ExitCode)
        Return file
    End Function

    Function Mp3(ByVal folder As String, ByVal name As String, Optional ByVal tags As String = "") As String
        Return Make(folder, name, "-c:a libmp3lame -id3v2_version 3 -write_id3v1 1 " & tags)
    End Function

    ''' <summary>Form1 started in the folder, its working folder.</summary>
    Function ShowForm(ByVal folder As String) As Form1
        Directory.SetCurrentDirectory(folder)
        Dim f As New Form1
        f.Show()
        Return f
    End Function

    Function Field(ByVal f As Form1, ByVal name As String) As FieldInfo
        Return GetType(Form1).GetField(name, BindingFlags.NonPublic Or BindingFlags.Instance)
    End Function

    ''' <summary>
    ''' The next modal dialogs are answered in turn with the replies; typed, where given, goes
    ''' into the text box of the first one. The timer is given back, to stop unused replies.
    ''' </summary>
    Function Answer(ByVal typed As String, ByVal ParamArray replies() As DialogResult) As Timer
        Dim answered As New List(Of Form)
        Dim t As New Timer With {.Interval = 200}
        AddHandler t.Tick, Sub()
                               For Each d As Form In Application.OpenForms
                                   If d.Modal AndAlso Not answered.Contains(d) Then
                                       answered.Add(d)
                                       For Each c As Control In d.Controls
                                           If typed IsNot Nothing AndAlso TypeOf c Is TextBox Then c.Text = typed
                                       Next
                                       typed = Nothing
                                       d.DialogResult = replies(answered.Count - 1)
                                       If answered.Count = replies.Length Then t.Stop()
                                       Exit For
                                   End If
                               Next
                           End Sub
        t.Start()
        Return t
    End Function

    ''' <summary>Answers File > File Name Format with the text typed.</summary>
    Sub AnswerInput(ByVal f As Form1, ByVal typed As String, ByVal reply As DialogResult)
        Answer(typed, reply)
        f.itmFileNameFormat.PerformClick()
    End Sub

    ''' <summary>Lists the folder through File > Choose MP3 Directory.</summary>
    Sub Choose(ByVal f As Form1, ByVal folder As String)
        Field(f, "SourceMp3Dir").SetValue(f, folder)
        Answer(Nothing, DialogResult.OK)
        f.itmChooseMP3Directory.PerformClick()
    End Sub

End Module
