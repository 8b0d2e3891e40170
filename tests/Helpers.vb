Imports System.Reflection

<Assembly: CollectionBehavior(DisableTestParallelization:=True)>

''' <summary>
''' Starts the program once in this process as My.Application does, clicks its controls and
''' answers its modal windows.
''' </summary>
Module Helpers

    Private Const Any As BindingFlags = BindingFlags.NonPublic Or BindingFlags.Instance
    Private _opened As String

    ''' <summary>
    ''' The main window after a first start, with tDS, tLK and tCU stopped (each ends the process).
    ''' An explorer first on PATH writes each address it is asked to open to a file.
    ''' </summary>
    Public Function Main() As Global.Main
        If _opened Is Nothing Then
            Dim s = Settings()
            For Each p As Configuration.SettingsProperty In s.Properties
                s(p.Name) = Convert.ChangeType(p.DefaultValue, p.PropertyType)
            Next
            s.Save()
            ' The test host runs from the SDK's folder, not beside App.exe and its langs: the start
            ' stops at the words, which are then read from App.exe's folder.
            Try
                Global.My.MyProject.Application.MyApplication_Startup(Nothing, Nothing)
            Catch ex As IOException
            End Try
            startPath = AppDomain.CurrentDomain.BaseDirectory.TrimEnd("/"c)
            xd.Load(startPath & "\langs\en.xml")
            xeL = xd("LANG_TEXT")
            verifiedKey = True
            Dim bin As String = NewDir()
            _opened = bin & "/opened"
            File.WriteAllText(bin & "/explorer", "#!/bin/sh" & vbLf & "echo ""$1"" >> " & _opened & vbLf)
            Shell("chmod +x " & bin & "/explorer", AppWinStyle.Hide, True)
            Environment.SetEnvironmentVariable("PATH", bin & ":" & Environment.GetEnvironmentVariable("PATH"))
            Dim m = Global.My.MyProject.Forms.Main
            m.tDS.Stop() : m.tLK.Stop() : m.tCU.Stop()
            m.Show()
        End If
        Return Forms.Main
    End Function

    ''' <summary>
    ''' The program's default form instances.
    ''' </summary>
    Public Function Forms() As Global.My.MyProject.MyForms
        Return Global.My.MyProject.Forms
    End Function

    Public Function Settings() As Global.My.MySettings
        Return Global.My.MySettings.Default
    End Function

    ''' <summary>
    ''' A second main window, shown as at a start from the saved settings, then hidden.
    ''' </summary>
    Public Function Restarted() As Global.Main
        Dim w As New Global.Main
        w.tDS.Stop() : w.tLK.Stop() : w.tCU.Stop()
        w.Show() : w.Hide()
        Return w
    End Function

    ''' <summary>
    ''' Searches dir (as files and folders) for the 13 default types; returns the modal windows' words.
    ''' </summary>
    Public Function FindIn(dir As String, ParamArray answers() As Object) As List(Of String)
        Click(Main.llResetTypes)
        Main.lbFF.Items.Clear()
        Main.lbFF.Items.Add(dir)
        Main.rbFF.Checked = True
        Return Modal(Sub() Click(Main.lFind), answers)
    End Function

    ''' <summary>
    ''' The paths of the rows of Result, those left unchecked marked "+".
    ''' </summary>
    Public Function Rows() As List(Of String)
        Return Forms.Result.tlv.Items.Cast(Of ListViewItem).Select(Function(i) If(i.Checked, "", "+") & i.Name).ToList
    End Function

    Public Function Run(obj As Object, name As String, ParamArray args() As Object) As Object
        Return obj.GetType.GetMethod(name, Any).Invoke(obj, args)
    End Function

    Public Sub Press(k As Keys)
        Run(Main, "OnKeyDown", New KeyEventArgs(k))
    End Sub

    Public Function NewDir() As String
        Return Directory.CreateDirectory(Path.GetTempPath() & "dupes_" & Guid.NewGuid.ToString("N").Substring(0, 8)).FullName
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
    ''' The address that explorer was last asked to open.
    ''' </summary>
    Public Function Opened() As String
        Dim until As Date = Now.AddSeconds(5)
        While Not File.Exists(_opened) AndAlso Now < until
            Threading.Thread.Sleep(50)
        End While
        Threading.Thread.Sleep(100)
        Opened = File.ReadAllText(_opened).Trim
        File.Delete(_opened)
    End Function

    ''' <summary>
    ''' Clicks c as a user does: its Click, a menu item's ItemClicked or DropDownItemClicked.
    ''' </summary>
    Public Sub Click(c As Object)
        If TypeOf c Is Control Then
            GetType(Control).GetMethod("OnClick", Any).Invoke(c, {EventArgs.Empty})
        ElseIf TypeOf c.OwnerItem Is ToolStripDropDownItem Then
            GetType(ToolStripDropDownItem).GetMethod("OnDropDownItemClicked", Any).Invoke(c.OwnerItem, {New ToolStripItemClickedEventArgs(c)})
        Else
            GetType(ToolStrip).GetMethod("OnItemClicked", Any).Invoke(c.Owner, {New ToolStripItemClickedEventArgs(c)})
        End If
    End Sub

    ''' <summary>
    ''' Runs act; each modal window it opens gets the next of answers: a button's text to click
    ''' (once it is enabled), or a Sub(f As Form); without one it is closed. Returns their words.
    ''' </summary>
    Public Function Modal(act As Action, ParamArray answers() As Object) As List(Of String)
        Dim seen As New List(Of String)
        Dim t As New Timer With {.Interval = 100}
        AddHandler t.Tick, Sub() Answer(seen, answers)
        t.Start()
        Try
            act()
        Finally
            t.Stop()
        End Try
        Return seen
    End Function

    Private Sub Answer(seen As List(Of String), answers() As Object)
        Dim f As Form = Application.OpenForms.Cast(Of Form).FirstOrDefault(Function(o) o.Modal AndAlso o.Tag IsNot seen)
        If f Is Nothing Then Exit Sub
        Dim a As Object = If(seen.Count < answers.Length, answers(seen.Count), Nothing)
        Dim b As Button = f.Controls.OfType(Of Button).FirstOrDefault(Function(c) TypeOf a Is String AndAlso c.Text.Replace("&", "") = a)
        If b IsNot Nothing AndAlso Not b.Enabled Then Exit Sub
        f.Tag = seen
        Dim msg = f.GetType.GetField("msgbox_text", Any)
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
    End Sub

End Module
