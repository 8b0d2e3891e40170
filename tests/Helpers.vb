Imports System.Reflection

<Assembly: CollectionBehavior(DisableTestParallelization:=True)>

''' <summary>
''' Starts the program once in this process as My.Application does, clicks its controls and
''' answers its modal windows.
''' </summary>
Module Helpers

    Private _started As Boolean
    Private _opened As String

    ''' <summary>
    ''' The main window after the start, with tDS, tLK and tCU stopped (each would end the process).
    ''' An explorer first on PATH writes each address it is asked to open to a file.
    ''' </summary>
    Public Function Main() As Global.Main
        If Not _started Then
            _started = True
            For Each p As Configuration.SettingsProperty In Global.My.MySettings.Default.Properties
                Global.My.MySettings.Default(p.Name) = Convert.ChangeType(p.DefaultValue, p.PropertyType)
            Next
            Global.My.MySettings.Default.Save()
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
            Dim bin As String = NewDir()
            _opened = Path.Combine(bin, "opened")
            File.WriteAllText(Path.Combine(bin, "explorer"), "#!/bin/sh" & vbLf & "echo ""$1"" >> " & _opened & vbLf)
            Shell("chmod +x " & bin & "/explorer", AppWinStyle.Hide, True)
            Environment.SetEnvironmentVariable("PATH", bin & ":" & Environment.GetEnvironmentVariable("PATH"))
            Dim m As Global.Main = Global.My.MyProject.Forms.Main
            m.tDS.Stop() : m.tLK.Stop() : m.tCU.Stop()
            m.Show()
        End If
        Return Global.My.MyProject.Forms.Main
    End Function

    Public Function Forms() As Global.My.MyProject.MyForms
        Return Global.My.MyProject.Forms
    End Function

    ''' <summary>
    ''' Searches dir (files and folders) for the types checked; returns the modal windows' words.
    ''' </summary>
    Public Function FindIn(dir As String, ParamArray answers() As Object) As List(Of String)
        Main.lbFF.Items.Clear()
        Main.lbFF.Items.Add(dir)
        Main.rbFF.Checked = True
        Return Modal(Sub() Click(Main.lFind), answers)
    End Function

    ''' <summary>
    ''' The paths of the rows of Result, those the smart selection left unchecked marked "+".
    ''' </summary>
    Public Function Rows() As List(Of String)
        Dim r As New List(Of String)
        For Each i As ListViewItem In Forms.Result.tlv.Items
            r.Add(If(i.Checked, "", "+") & i.Name)
        Next
        Return r
    End Function

    ''' <summary>
    ''' Calls obj's private method name.
    ''' </summary>
    Public Function Run(obj As Object, name As String, ParamArray args() As Object) As Object
        Return obj.GetType.GetMethod(name, BindingFlags.NonPublic Or BindingFlags.Instance).Invoke(obj, args)
    End Function

    Public Sub Press(k As Keys)
        Run(Main, "OnKeyDown", New KeyEventArgs(k))
    End Sub

    Public Function NewDir() As String
        Dim d As String = Path.Combine(Path.GetTempPath(), "dmfp_" & Guid.NewGuid.ToString("N").Substring(0, 8))
        Directory.CreateDirectory(d)
        Return d
    End Function

    ''' <summary>
    ''' Writes content to dir/name (making its folder) and returns the path.
    ''' </summary>
    Public Function Put(dir As String, name As String, content As String) As String
        Dim p As String = Path.Combine(dir, name)
        Directory.CreateDirectory(Path.GetDirectoryName(p))
        File.WriteAllText(p, content)
        Return p
    End Function

    ''' <summary>
    ''' The address the last OpenRes handed to explorer.
    ''' </summary>
    Public Function Opened() As String
        Dim until As Date = Now.AddSeconds(5)
        While Not File.Exists(_opened) AndAlso Now < until
            Threading.Thread.Sleep(50)
        End While
        Threading.Thread.Sleep(100)
        Dim a As String = File.ReadAllText(_opened).Trim
        File.Delete(_opened)
        Return a
    End Function

    ''' <summary>
    ''' Clicks c as a user does: its Click event (and a menu item's ItemClicked).
    ''' </summary>
    Public Sub Click(c As Object)
        If TypeOf c Is ToolStripItem Then
            Dim e As New ToolStripItemClickedEventArgs(c)
            If TypeOf c.OwnerItem Is ToolStripDropDownItem Then
                GetType(ToolStripDropDownItem).GetMethod("OnDropDownItemClicked", BindingFlags.NonPublic Or BindingFlags.Instance).Invoke(c.OwnerItem, {e})
            Else
                GetType(ToolStrip).GetMethod("OnItemClicked", BindingFlags.NonPublic Or BindingFlags.Instance).Invoke(c.Owner, {e})
            End If
        Else
            GetType(Control).GetMethod("OnClick", BindingFlags.NonPublic Or BindingFlags.Instance).Invoke(c, {EventArgs.Empty})
        End If
    End Sub

    ''' <summary>
    ''' Runs act; each modal window it opens gets the next of answers: a button's text to click
    ''' (once it is enabled), or a Sub(f As Form); without one it is closed. Returns their words.
    ''' </summary>
    Public Function Modal(act As Action, ParamArray answers() As Object) As List(Of String)
        Dim seen As New List(Of String)
        Dim t As New Timer With {.Interval = 100}
        AddHandler t.Tick, Sub()
                               For Each f As Form In Application.OpenForms
                                   If Not f.Modal OrElse f.Tag Is seen Then Continue For
                                   Dim a As Object = If(seen.Count < answers.Length, answers(seen.Count), Nothing)
                                   Dim b As Control = Nothing
                                   For Each c As Control In f.Controls
                                       If TypeOf a Is String AndAlso TypeOf c Is Button AndAlso c.Text.Replace("&", "") = a Then b = c
                                   Next
                                   If b IsNot Nothing AndAlso Not b.Enabled Then Exit Sub
                                   f.Tag = seen
                                   Dim msg = f.GetType.GetField("msgbox_text", BindingFlags.NonPublic Or BindingFlags.Instance)
                                   seen.Add(If(msg Is Nothing, f.Text, msg.GetValue(f)))
                                   If TypeOf a Is [Delegate] Then
                                       f.BeginInvoke(New Action(Sub()
                                                                    Try
                                                                        a.DynamicInvoke(f)
                                                                    Catch ex As Exception
                                                                        f.Close()
                                                                    End Try
                                                                End Sub))
                                   ElseIf b IsNot Nothing Then
                                       Click(b)
                                   Else
                                       f.Close()
                                   End If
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
