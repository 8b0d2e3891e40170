Namespace My

    Partial Friend Class MyApplication

        ''' <summary>
        ''' Reads the settings and the words before Main loads, then checks the saved key away from
        ''' the UI thread; tBg waits for verifiedKey.
        ''' </summary>
        Friend Sub MyApplication_Startup(sender As Object, e As ApplicationServices.StartupEventArgs) Handles Me.Startup
            startPath = Global.System.Windows.Forms.Application.StartupPath
            UpgradeSettings()
            If My.Settings.exclude.Length < 1 Then InitSettings()
            UpdateExts()
            xd.Load(startPath & "\langs\" & My.Settings.lang & ".xml")
            xeL = xd("LANG_TEXT")
            Call New Threading.Thread(AddressOf CheckKey).Start()
        End Sub

        Private Sub CheckKey()
            If My.Settings.key.Length > 0 Then BRIROVO.Utility.General.VerifyLicense(My.Settings.key, "DMFP", licCompany, licUser, licenseType, licensedPCs, licExpire)
            verifiedKey = True
        End Sub

    End Class

End Namespace
