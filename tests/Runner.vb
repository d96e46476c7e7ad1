Imports System.Reflection

' Hands the tests to xunit's console runner in this process: started with no arguments itself, it
' lets Security Browser's Form1_Load see a command line without any, as a user's start has.
Module Runner

    Function Main() As Integer
        Dim folder As String = AppDomain.CurrentDomain.BaseDirectory
        Dim console As Assembly = Assembly.LoadFrom(Path.Combine(folder, "xunit.console.exe"))
        Return CInt(console.EntryPoint.Invoke(Nothing, New Object() {New String() {Assembly.GetExecutingAssembly().Location, "-noshadow", "-noappdomain", "-parallel", "none"}}))
    End Function

End Module
