''' <summary>
''' Checks that LoadSettings sets ApplicationDataPath under the common application-data folder and
''' UserDataPath under the user's application-data folder, each ending in an INT subfolder.
''' </summary>
Public Class LauncherTests

    <Fact>
    Public Sub DataPathsLieUnderTheCompanyFolders()
        Global.Interest.Functions.LoadSettings()
        Dim common = Environment.GetFolderPath(Environment.SpecialFolder.CommonApplicationData)
        Dim user = Environment.GetFolderPath(Environment.SpecialFolder.ApplicationData)
        Assert.Equal(IO.Path.Combine(common, "JalnoRo Software", "ObdaBex", "INT"), Global.Interest.Functions.ApplicationDataPath)
        Assert.Equal(IO.Path.Combine(user, "JalnoRo Software", "Interest", "INT"), Global.Interest.Functions.UserDataPath)
    End Sub

End Class
