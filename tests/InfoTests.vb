Imports Populous.Populous
Imports Microsoft.Win32

Public Class InfoTests
    ' Runs in a new application domain, where Info reads the registry afresh.
    Private Shared Sub ReadInfo()
        ' The pair is joined into one string and stored in this domain's data, where the caller
        ' reads it back through GetData.
        AppDomain.CurrentDomain.SetData("Info", Info.InstallPath & "|" & Info.Language)
    End Sub

    <Fact>
    Public Sub InfoReadsAnInstallWhoseLanguageValueIsMissing()
        Using settings = Registry.LocalMachine.OpenSubKey("SOFTWARE\Bullfrog Productions Ltd\Populous: The Beginning", True)
            Dim language = settings.GetValue("Language")
            settings.DeleteValue("Language")
            ' Flushed before the new domain starts, so its fresh read of the key finds the value
            ' gone.
            settings.Flush()
            Dim domain = AppDomain.CreateDomain("registry", Nothing, AppDomain.CurrentDomain.SetupInformation)
            Try
                domain.DoCallBack(AddressOf ReadInfo)
                ' With Language absent, the fresh read must still give the same install path and
                ' fall back to language 0.
                Assert.Equal(Info.InstallPath & "|0", domain.GetData("Info"))
            Finally
                AppDomain.Unload(domain)
                ' Put back only after the domain is unloaded, and even when the assertion fails.
                settings.SetValue("Language", language)
            End Try
        End Using
    End Sub
End Class
