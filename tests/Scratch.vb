Public Class Scratch
    <Fact>
    Sub SettingsSave()
        Console.WriteLine("startup=" & Application.StartupPath)
        SylaVo.My.Settings.User = "x"
        SylaVo.My.Settings.Save()
        SylaVo.My.Settings.Reload()
        Console.WriteLine("letter=" & SylaVo.My.Settings.DriverLetter & ";")
        Assert.Equal("Z:", SylaVo.My.Settings.DriverLetter)
    End Sub
End Class
