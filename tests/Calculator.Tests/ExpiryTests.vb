Imports Microsoft.Win32

Public Class ExpiryTests
    ' The value the check reads; the test sets the expired value itself and removes it again.
    Private Const Key As String = "SOFTWARE\DALNELIO\16.0"

    <Fact>
    Public Sub ExpiredOnlyWhenTheRegistryHoldsTheExpiredValue()
        Assert.False(modVarApp.RegistrySaysK3Expired())
        Using k As RegistryKey = Registry.LocalMachine.CreateSubKey(Key)
            k.SetValue("app", 536049353)
        End Using
        Try
            Assert.True(modVarApp.RegistrySaysK3Expired())
            Assert.True(modVarApp.RegistrySaysDemoVersion())
        Finally
            Using k As RegistryKey = Registry.LocalMachine.OpenSubKey(Key, True)
                k.DeleteValue("app")
            End Using
        End Try
        Assert.False(modVarApp.RegistrySaysK3Expired())
    End Sub
End Class
