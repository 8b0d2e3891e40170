Namespace My

''' <summary>
''' The user's settings, saved by My.Settings.Save.
''' </summary>
Partial Friend NotInheritable Class MySettings
    Inherits ApplicationSettingsBase

    Private Shared defaultInstance As MySettings = CType(Synchronized(New MySettings), MySettings)

    Public Shared ReadOnly Property [Default] As MySettings
        Get
            Return defaultInstance
        End Get
    End Property

    ''' <summary>
    ''' Mono saves a setting that still holds its default as empty, so each takes its own value
    ''' before a save.
    ''' </summary>
    Private Sub MySettings_SettingsSaving(sender As Object, e As ComponentModel.CancelEventArgs) Handles Me.SettingsSaving
        For Each p As SettingsProperty In Properties
            Me(p.Name) = Me(p.Name)
        Next
    End Sub

    <UserScopedSetting, DefaultSettingValue("en")> Public Property lang As String
        Get
            Return Me("lang")
        End Get
        Set(v As String)
            Me("lang") = v
        End Set
    End Property
    <UserScopedSetting, DefaultSettingValue("Blue")> Public Property theme As String
        Get
            Return Me("theme")
        End Get
        Set(v As String)
            Me("theme") = v
        End Set
    End Property
    <UserScopedSetting, DefaultSettingValue("False")> Public Property hide_buttons As Boolean
        Get
            Return Me("hide_buttons")
        End Get
        Set(v As Boolean)
            Me("hide_buttons") = v
        End Set
    End Property
    <UserScopedSetting, DefaultSettingValue("True")> Public Property smart As Boolean
        Get
            Return Me("smart")
        End Get
        Set(v As Boolean)
            Me("smart") = v
        End Set
    End Property
    <UserScopedSetting, DefaultSettingValue("True")> Public Property subfolders As Boolean
        Get
            Return Me("subfolders")
        End Get
        Set(v As Boolean)
            Me("subfolders") = v
        End Set
    End Property
    <UserScopedSetting, DefaultSettingValue("True")> Public Property hidden As Boolean
        Get
            Return Me("hidden")
        End Get
        Set(v As Boolean)
            Me("hidden") = v
        End Set
    End Property
    <UserScopedSetting, DefaultSettingValue("L")> Public Property created As String
        Get
            Return Me("created")
        End Get
        Set(v As String)
            Me("created") = v
        End Set
    End Property
    <UserScopedSetting, DefaultSettingValue("S")> Public Property path As String
        Get
            Return Me("path")
        End Get
        Set(v As String)
            Me("path") = v
        End Set
    End Property
    <UserScopedSetting, DefaultSettingValue("S")> Public Property name As String
        Get
            Return Me("name")
        End Get
        Set(v As String)
            Me("name") = v
        End Set
    End Property
    <UserScopedSetting, DefaultSettingValue("True")> Public Property show_statistics As Boolean
        Get
            Return Me("show_statistics")
        End Get
        Set(v As Boolean)
            Me("show_statistics") = v
        End Set
    End Property
    <UserScopedSetting, DefaultSettingValue("True")> Public Property show_tips As Boolean
        Get
            Return Me("show_tips")
        End Get
        Set(v As Boolean)
            Me("show_tips") = v
        End Set
    End Property
    <UserScopedSetting, DefaultSettingValue("False")> Public Property upgraded As Boolean
        Get
            Return Me("upgraded")
        End Get
        Set(v As Boolean)
            Me("upgraded") = v
        End Set
    End Property
    <UserScopedSetting, DefaultSettingValue("")> Public Property play_sound As String
        Get
            Return Me("play_sound")
        End Get
        Set(v As String)
            Me("play_sound") = v
        End Set
    End Property
    <UserScopedSetting, DefaultSettingValue("")> Public Property exclude As String
        Get
            Return Me("exclude")
        End Get
        Set(v As String)
            Me("exclude") = v
        End Set
    End Property
    <UserScopedSetting, DefaultSettingValue("")> Public Property sel_res As String
        Get
            Return Me("sel_res")
        End Get
        Set(v As String)
            Me("sel_res") = v
        End Set
    End Property
    <UserScopedSetting, DefaultSettingValue("")> Public Property sel_types As String
        Get
            Return Me("sel_types")
        End Get
        Set(v As String)
            Me("sel_types") = v
        End Set
    End Property
    <UserScopedSetting, DefaultSettingValue("")> Public Property cust_theme As String
        Get
            Return Me("cust_theme")
        End Get
        Set(v As String)
            Me("cust_theme") = v
        End Set
    End Property
    <UserScopedSetting, DefaultSettingValue("")> Public Property key As String
        Get
            Return Me("key")
        End Get
        Set(v As String)
            Me("key") = v
        End Set
    End Property
    <UserScopedSetting, DefaultSettingValue("")> Public Property u_show_help As String
        Get
            Return Me("u_show_help")
        End Get
        Set(v As String)
            Me("u_show_help") = v
        End Set
    End Property
    <UserScopedSetting, DefaultSettingValue("MP3:MPEG Audio:mp3.mp2.mp1.mpa.mp3pro|WMA:Windows Media Audio:wma|WAV:Waveform Audio:wav.wave|M4A:MPEG-4 Audio:m4a|IFF:Interchange File Format:iff|MOD:Tracker Module:mod.far.it.s3m.stm.mtm.umx.xm|CDA:CD Audio Track:cda|APE:Monkey's Audio:ape|OGG:Ogg Vorbis:ogg|MIDI:MIDI Sequence:mid.midi.rmi|AIFF:Audio Interchange File Format:aif.aiff.aifc|Real:RealAudio:ra.ram|FLAC:Free Lossless Audio Codec:flac.fla|AAC:Advanced Audio Coding:aac|AC3:Dolby Digital:ac3|AMR:Adaptive Multi-Rate:amr|AU:Sun Audio:au.snd|OPUS:Opus:opus|WV:WavPack:wv")> Public Property types As String
        Get
            Return Me("types")
        End Get
        Set(v As String)
            Me("types") = v
        End Set
    End Property
    <UserScopedSetting, DefaultSettingValue("https://www.example.com/home")> Public Property u_home As String
        Get
            Return Me("u_home")
        End Get
        Set(v As String)
            Me("u_home") = v
        End Set
    End Property
    <UserScopedSetting, DefaultSettingValue("https://www.example.com/de/home")> Public Property u_home_de As String
        Get
            Return Me("u_home_de")
        End Get
        Set(v As String)
            Me("u_home_de") = v
        End Set
    End Property
    <UserScopedSetting, DefaultSettingValue("https://www.example.com/fr/home")> Public Property u_home_fr As String
        Get
            Return Me("u_home_fr")
        End Get
        Set(v As String)
            Me("u_home_fr") = v
        End Set
    End Property
    <UserScopedSetting, DefaultSettingValue("https://www.example.com/sc/home")> Public Property u_home_sc As String
        Get
            Return Me("u_home_sc")
        End Get
        Set(v As String)
            Me("u_home_sc") = v
        End Set
    End Property
    <UserScopedSetting, DefaultSettingValue("https://www.example.com/tc/home")> Public Property u_home_tc As String
        Get
            Return Me("u_home_tc")
        End Get
        Set(v As String)
            Me("u_home_tc") = v
        End Set
    End Property
    <UserScopedSetting, DefaultSettingValue("https://www.example.com/usage")> Public Property u_usage As String
        Get
            Return Me("u_usage")
        End Get
        Set(v As String)
            Me("u_usage") = v
        End Set
    End Property
    <UserScopedSetting, DefaultSettingValue("https://www.example.com/de/usage")> Public Property u_usage_de As String
        Get
            Return Me("u_usage_de")
        End Get
        Set(v As String)
            Me("u_usage_de") = v
        End Set
    End Property
    <UserScopedSetting, DefaultSettingValue("https://www.example.com/fr/usage")> Public Property u_usage_fr As String
        Get
            Return Me("u_usage_fr")
        End Get
        Set(v As String)
            Me("u_usage_fr") = v
        End Set
    End Property
    <UserScopedSetting, DefaultSettingValue("https://www.example.com/sc/usage")> Public Property u_usage_sc As String
        Get
            Return Me("u_usage_sc")
        End Get
        Set(v As String)
            Me("u_usage_sc") = v
        End Set
    End Property
    <UserScopedSetting, DefaultSettingValue("https://www.example.com/tc/usage")> Public Property u_usage_tc As String
        Get
            Return Me("u_usage_tc")
        End Get
        Set(v As String)
            Me("u_usage_tc") = v
        End Set
    End Property
    <UserScopedSetting, DefaultSettingValue("https://www.example.com/key")> Public Property u_key As String
        Get
            Return Me("u_key")
        End Get
        Set(v As String)
            Me("u_key") = v
        End Set
    End Property
    <UserScopedSetting, DefaultSettingValue("https://www.example.com/de/key")> Public Property u_key_de As String
        Get
            Return Me("u_key_de")
        End Get
        Set(v As String)
            Me("u_key_de") = v
        End Set
    End Property
    <UserScopedSetting, DefaultSettingValue("https://www.example.com/fr/key")> Public Property u_key_fr As String
        Get
            Return Me("u_key_fr")
        End Get
        Set(v As String)
            Me("u_key_fr") = v
        End Set
    End Property
    <UserScopedSetting, DefaultSettingValue("https://www.example.com/sc/key")> Public Property u_key_sc As String
        Get
            Return Me("u_key_sc")
        End Get
        Set(v As String)
            Me("u_key_sc") = v
        End Set
    End Property
    <UserScopedSetting, DefaultSettingValue("https://www.example.com/tc/key")> Public Property u_key_tc As String
        Get
            Return Me("u_key_tc")
        End Get
        Set(v As String)
            Me("u_key_tc") = v
        End Set
    End Property
    <UserScopedSetting, DefaultSettingValue("https://www.example.com/support")> Public Property u_support As String
        Get
            Return Me("u_support")
        End Get
        Set(v As String)
            Me("u_support") = v
        End Set
    End Property
    <UserScopedSetting, DefaultSettingValue("https://www.example.com/de/support")> Public Property u_support_de As String
        Get
            Return Me("u_support_de")
        End Get
        Set(v As String)
            Me("u_support_de") = v
        End Set
    End Property
    <UserScopedSetting, DefaultSettingValue("https://www.example.com/fr/support")> Public Property u_support_fr As String
        Get
            Return Me("u_support_fr")
        End Get
        Set(v As String)
            Me("u_support_fr") = v
        End Set
    End Property
    <UserScopedSetting, DefaultSettingValue("https://www.example.com/sc/support")> Public Property u_support_sc As String
        Get
            Return Me("u_support_sc")
        End Get
        Set(v As String)
            Me("u_support_sc") = v
        End Set
    End Property
    <UserScopedSetting, DefaultSettingValue("https://www.example.com/tc/support")> Public Property u_support_tc As String
        Get
            Return Me("u_support_tc")
        End Get
        Set(v As String)
            Me("u_support_tc") = v
        End Set
    End Property
    <UserScopedSetting, DefaultSettingValue("https://www.example.com/solution")> Public Property u_solution As String
        Get
            Return Me("u_solution")
        End Get
        Set(v As String)
            Me("u_solution") = v
        End Set
    End Property
    <UserScopedSetting, DefaultSettingValue("https://www.example.com/de/solution")> Public Property u_solution_de As String
        Get
            Return Me("u_solution_de")
        End Get
        Set(v As String)
            Me("u_solution_de") = v
        End Set
    End Property
    <UserScopedSetting, DefaultSettingValue("https://www.example.com/fr/solution")> Public Property u_solution_fr As String
        Get
            Return Me("u_solution_fr")
        End Get
        Set(v As String)
            Me("u_solution_fr") = v
        End Set
    End Property
    <UserScopedSetting, DefaultSettingValue("https://www.example.com/sc/solution")> Public Property u_solution_sc As String
        Get
            Return Me("u_solution_sc")
        End Get
        Set(v As String)
            Me("u_solution_sc") = v
        End Set
    End Property
    <UserScopedSetting, DefaultSettingValue("https://www.example.com/tc/solution")> Public Property u_solution_tc As String
        Get
            Return Me("u_solution_tc")
        End Get
        Set(v As String)
            Me("u_solution_tc") = v
        End Set
    End Property
    <UserScopedSetting, DefaultSettingValue("https://www.example.com/company")> Public Property u_company As String
        Get
            Return Me("u_company")
        End Get
        Set(v As String)
            Me("u_company") = v
        End Set
    End Property
    <UserScopedSetting, DefaultSettingValue("https://www.example.com/de/company")> Public Property u_company_de As String
        Get
            Return Me("u_company_de")
        End Get
        Set(v As String)
            Me("u_company_de") = v
        End Set
    End Property
    <UserScopedSetting, DefaultSettingValue("https://www.example.com/fr/company")> Public Property u_company_fr As String
        Get
            Return Me("u_company_fr")
        End Get
        Set(v As String)
            Me("u_company_fr") = v
        End Set
    End Property
    <UserScopedSetting, DefaultSettingValue("https://www.example.com/sc/company")> Public Property u_company_sc As String
        Get
            Return Me("u_company_sc")
        End Get
        Set(v As String)
            Me("u_company_sc") = v
        End Set
    End Property
    <UserScopedSetting, DefaultSettingValue("https://www.example.com/tc/company")> Public Property u_company_tc As String
        Get
            Return Me("u_company_tc")
        End Get
        Set(v As String)
            Me("u_company_tc") = v
        End Set
    End Property
    <UserScopedSetting, DefaultSettingValue("https://www.example.com/recommend")> Public Property u_recommend As String
        Get
            Return Me("u_recommend")
        End Get
        Set(v As String)
            Me("u_recommend") = v
        End Set
    End Property
    <UserScopedSetting, DefaultSettingValue("https://www.example.com/de/recommend")> Public Property u_recommend_de As String
        Get
            Return Me("u_recommend_de")
        End Get
        Set(v As String)
            Me("u_recommend_de") = v
        End Set
    End Property
    <UserScopedSetting, DefaultSettingValue("https://www.example.com/fr/recommend")> Public Property u_recommend_fr As String
        Get
            Return Me("u_recommend_fr")
        End Get
        Set(v As String)
            Me("u_recommend_fr") = v
        End Set
    End Property
    <UserScopedSetting, DefaultSettingValue("https://www.example.com/sc/recommend")> Public Property u_recommend_sc As String
        Get
            Return Me("u_recommend_sc")
        End Get
        Set(v As String)
            Me("u_recommend_sc") = v
        End Set
    End Property
    <UserScopedSetting, DefaultSettingValue("https://www.example.com/tc/recommend")> Public Property u_recommend_tc As String
        Get
            Return Me("u_recommend_tc")
        End Get
        Set(v As String)
            Me("u_recommend_tc") = v
        End Set
    End Property
    <UserScopedSetting, DefaultSettingValue("https://www.example.com/order?source=ui")> Public Property u_order As String
        Get
            Return Me("u_order")
        End Get
        Set(v As String)
            Me("u_order") = v
        End Set
    End Property
    <UserScopedSetting, DefaultSettingValue("https://www.example.com/de/order?source=ui")> Public Property u_order_de As String
        Get
            Return Me("u_order_de")
        End Get
        Set(v As String)
            Me("u_order_de") = v
        End Set
    End Property
    <UserScopedSetting, DefaultSettingValue("https://www.example.com/fr/order?source=ui")> Public Property u_order_fr As String
        Get
            Return Me("u_order_fr")
        End Get
        Set(v As String)
            Me("u_order_fr") = v
        End Set
    End Property
    <UserScopedSetting, DefaultSettingValue("https://www.example.com/sc/order?source=ui")> Public Property u_order_sc As String
        Get
            Return Me("u_order_sc")
        End Get
        Set(v As String)
            Me("u_order_sc") = v
        End Set
    End Property
    <UserScopedSetting, DefaultSettingValue("https://www.example.com/tc/order?source=ui")> Public Property u_order_tc As String
        Get
            Return Me("u_order_tc")
        End Get
        Set(v As String)
            Me("u_order_tc") = v
        End Set
    End Property
    <UserScopedSetting, DefaultSettingValue("https://www.example.com/updates")> Public Property u_updates As String
        Get
            Return Me("u_updates")
        End Get
        Set(v As String)
            Me("u_updates") = v
        End Set
    End Property
    <UserScopedSetting, DefaultSettingValue("https://www.example.com/sc/updates")> Public Property u_updates_sc As String
        Get
            Return Me("u_updates_sc")
        End Get
        Set(v As String)
            Me("u_updates_sc") = v
        End Set
    End Property
    <UserScopedSetting, DefaultSettingValue("https://www.example.com/tc/updates")> Public Property u_updates_tc As String
        Get
            Return Me("u_updates_tc")
        End Get
        Set(v As String)
            Me("u_updates_tc") = v
        End Set
    End Property
    <UserScopedSetting, DefaultSettingValue("https://www.example.com/setup.exe")> Public Property u_installer As String
        Get
            Return Me("u_installer")
        End Get
        Set(v As String)
            Me("u_installer") = v
        End Set
    End Property
    <UserScopedSetting, DefaultSettingValue("https://www.example.com/translate")> Public Property u_translate As String
        Get
            Return Me("u_translate")
        End Get
        Set(v As String)
            Me("u_translate") = v
        End Set
    End Property
    <UserScopedSetting, DefaultSettingValue("https://www.example.com/facebook")> Public Property u_facebook As String
        Get
            Return Me("u_facebook")
        End Get
        Set(v As String)
            Me("u_facebook") = v
        End Set
    End Property
    <UserScopedSetting, DefaultSettingValue("https://www.example.com/twitter")> Public Property u_twitter As String
        Get
            Return Me("u_twitter")
        End Get
        Set(v As String)
            Me("u_twitter") = v
        End Set
    End Property
    <UserScopedSetting, DefaultSettingValue("https://www.example.com/youtube")> Public Property u_ytb As String
        Get
            Return Me("u_ytb")
        End Get
        Set(v As String)
            Me("u_ytb") = v
        End Set
    End Property
    <UserScopedSetting, DefaultSettingValue("https://www.example.com/latest.txt")> Public Property u_ver As String
        Get
            Return Me("u_ver")
        End Get
        Set(v As String)
            Me("u_ver") = v
        End Set
    End Property
End Class

<Global.Microsoft.VisualBasic.HideModuleName()>
Friend Module MySettingsProperty
    Friend ReadOnly Property Settings As MySettings
        Get
            Return MySettings.Default
        End Get
    End Property
End Module

End Namespace
