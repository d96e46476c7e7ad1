Imports System.Reflection

' Hands the tests to xunit's console runner in this process: started with no arguments itself, it
' lets Security Browser's Form1_Load see a command line without any, as a user's start has.
Module Runner

    ' More runner options (such as -method NAME) come in the variable XUNIT_ARGS.
    Function Main() As Integer
        Dim folder As String = AppDomain.CurrentDomain.BaseDirectory
        Dim console As Assembly = Assembly.LoadFrom(Path.Combine(folder, "xunit.console.exe"))
        Dim options As New List(Of String) From {Assembly.GetExecutingAssembly().Location, "-noshadow", "-noappdomain", "-parallel", "none"}
        options.AddRange((Environment.GetEnvironmentVariable("XUNIT_ARGS") & "").Split(New Char() {" "c}, StringSplitOptions.RemoveEmptyEntries))
        Return CInt(console.EntryPoint.Invoke(Nothing, New Object() {options.ToArray()}))
    End Function

End Module
