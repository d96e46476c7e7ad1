' Stand-in for what the Windows installer and Internet Explorer leave in the registry: the
' program's key HKLM\Software\PelsaTra\SecurityBrowser, and IE's "Start Page" under
' HKCU\Software\Microsoft\Internet Explorer\Main (set to the first argument, when IE has none).
Imports Microsoft.Win32

Public Module Install

    Public Sub Main(ByVal args() As String)
        Registry.LocalMachine.CreateSubKey("Software\PelsaTra\SecurityBrowser").Close()
        Dim ie As RegistryKey = Registry.CurrentUser.CreateSubKey("Software\Microsoft\Internet Explorer\Main")
        If ie.GetValue("Start Page") Is Nothing Then ie.SetValue("Start Page", args(0))
        ie.Close()
    End Sub

End Module
