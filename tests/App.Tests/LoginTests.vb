Imports System.Reflection
Imports Licensing.Forms

''' <summary>
''' The login, begun behind its licence checks: each test builds the form itself and submits it as
''' Enter in the captcha box does.
''' </summary>
Public Class LoginTests

    Private Shared Sub PressEnterInCaptchaBox(form As RegistrationForm)
        Raise(form.MyTextBox2, "OnKeyPress", New KeyPressEventArgs(ChrW(13)))
    End Sub

    <Fact>
    Public Sub CaptchaAcceptsTheShownCodeInAnyCaseAndRefusesAWrongOne()
        Using form As New RegistrationForm()
            form.ImagedComboBox1.Text = "shop01"
            form.MyTextBox1.Text = "secret"

            RegistrationForm._generatedCode = "k7Qa"
            form.MyTextBox2.Text = "k7QB"
            PressEnterInCaptchaBox(form)
            Assert.True(form.CrystalButton1.Enabled)
            Assert.NotEqual("k7Qa", RegistrationForm._generatedCode)

            RegistrationForm._generatedCode = "k7Qa"
            form.MyTextBox2.Text = "K7QA"
            PressEnterInCaptchaBox(form)
            Assert.False(form.CrystalButton1.Enabled)

            ' The maker's server can't be reached, so the login is refused and may be tried again.
            PumpUntil(Function() form.CrystalButton1.Enabled, 30)
            Assert.True(form.CrystalButton1.Enabled)
            Assert.False(form.BackgroundWorker2.IsBusy)
        End Using
    End Sub

    <Fact>
    Public Sub AnEmptyAccountOrPasswordIsRefusedBeforeTheCaptcha()
        Using form As New RegistrationForm()
            RegistrationForm._generatedCode = "k7Qa"
            form.MyTextBox2.Text = "k7Qa"
            For Each entry In {({" ", "secret"}), ({"shop01", ""})}
                form.ImagedComboBox1.Text = entry(0)
                form.MyTextBox1.Text = entry(1)
                PressEnterInCaptchaBox(form)
                Assert.True(form.CrystalButton1.Enabled)
                Assert.False(form.BackgroundWorker2.IsBusy)
                Assert.Equal("k7Qa", RegistrationForm._generatedCode)
            Next
        End Using
    End Sub

    <Fact>
    Public Sub DvbReadsBackWhatDvaMade()
        Dim cipher As String = App.AppStartup.dva("shop01", "shop01")
        Assert.NotEqual("shop01", cipher)
        Assert.Equal("shop01", App.AppStartup.dvb(cipher, "shop01"))
    End Sub

    <Fact>
    Public Sub LicenceFileCheckRefusesWhenTheFileIsAbsent()
        Using form As New RegistrationForm()
            ' The key the login compares with: the source never sets it.
            Dim licenseKey As String = CStr(GetType(RegistrationForm).GetField("_licenseKey", BindingFlags.NonPublic Or BindingFlags.Instance).GetValue(form))
            Dim absent As String = Path.Combine(Path.GetTempPath(), Guid.NewGuid().ToString("N"))
            Assert.True(ai.Encryptor.eds(absent) <> licenseKey)
            ' The file the login reads has a hidden name: the path is the program's folder itself.
            Assert.True(ai.Encryptor.eds(Application.StartupPath & Resources2.ResourceStrings.ahak(13348)) <> licenseKey)
        End Using
    End Sub

    <Fact>
    Public Sub SessionInfoIsStampedWithTheCurrentTime()
        Dim before As Date = Now.AddSeconds(-1)
        Dim info As New App.Session.SessionInfo()
        Assert.InRange(info.Created, before, Now)
    End Sub

End Class
