<Assembly: CollectionBehavior(DisableTestParallelization:=True)>

''' <summary>
''' Starts the program once in this process as My.Application does, and answers its modal
''' windows.
''' </summary>
Module Helpers

    Private _started As Boolean

    ''' <summary>
    ''' The main window after the start, with tDS, tLK and tCU stopped (each would end the process).
    ''' </summary>
    Public Function Main() As Global.Main
        If Not _started Then
            _started = True
            Global.My.MySettings.Default.Reset()
            ' The test host runs from the SDK's folder, not beside App.exe and its langs: the start
            ' stops at the words, which are then read from App.exe's folder.
            Try
                Global.My.MyProject.Application.MyApplication_Startup(Nothing, Nothing)
            Catch ex As IOException
            End Try
            startPath = AppDomain.CurrentDomain.BaseDirectory.TrimEnd("/"c)
            xd.Load(startPath & "\langs\" & Global.My.MySettings.Default.lang & ".xml")
            xeL = xd("LANG_TEXT")
            verifiedKey = True
            Dim m As Global.Main = Global.My.MyProject.Forms.Main
            m.tDS.Stop() : m.tLK.Stop() : m.tCU.Stop()
            m.Show()
        End If
        Return Global.My.MyProject.Forms.Main
    End Function

    ''' <summary>
    ''' Runs act; each modal window it opens is answered by clicking the button that shows the next
    ''' of answers (or closed). Returns the titles and words of the windows answered.
    ''' </summary>
    Public Function Answer(act As Action, ParamArray answers() As String) As List(Of String)
        Dim seen As New List(Of String)
        Dim n As Integer = 0
        Dim t As New Timer With {.Interval = 150}
        AddHandler t.Tick, Sub()
                               For Each f As Form In Application.OpenForms
                                   If Not f.Modal OrElse f.Tag Is "answered" Then Continue For
                                   f.Tag = "answered"
                                   Dim msg = f.GetType.GetField("msgbox_text", Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance)
                                   seen.Add(If(msg Is Nothing, f.Text, msg.GetValue(f)))
                                   Dim a As String = If(n < answers.Length, answers(n), "")
                                   n += 1
                                   For Each c As Control In f.Controls
                                       If TypeOf c Is Button AndAlso c.Text.Replace("&", "") = a Then CType(c, Button).PerformClick() : Exit Sub
                                   Next
                                   f.Close()
                                   Exit Sub
                               Next
                           End Sub
        t.Start()
        Try
            act()
        Finally
            t.Stop()
        End Try
        Return seen
    End Function

End Module
