Imports System.Threading
Imports SecurityBrowser

' Starts Security Browser as start.sh does (the installer stand-in's registry step, then the
' application's own start on a UI thread of its own) and drives its window from the test's thread.
Friend Class Browser
    Implements IDisposable

    Friend Const StartPage As String = "http://127.0.0.1:8731/start.htm"
    Friend ReadOnly Form As Form1

    ' A clean machine: no settings, no favorites or password records, no browser windows.
    Friend Sub New(Optional ByVal settings As Dictionary(Of String, String) = Nothing)
        Registry.LocalMachine.DeleteSubKeyTree("Software\PelsaTra", False)
        Registry.CurrentUser.DeleteSubKeyTree("Software\Microsoft\Internet Explorer", False)
        For Each name As String In {"precords.txt", "temp.txt"}
            File.Delete(installFolder & name)
        Next
        If Directory.Exists(installFolder & "favorites") Then Directory.Delete(installFolder & "favorites", True)
        PopupBlockerOn = False
        BlockAllPopups = False
        InstallStandIn.Install.Main(New String() {StartPage})
        If settings IsNot Nothing Then
            Dim key As RegistryKey = Registry.LocalMachine.OpenSubKey("Software\PelsaTra\SecurityBrowser", True)
            ' A first run that is over has stamped the update check too.
            If settings.ContainsKey("doonce") Then key.SetValue("ProductUpdateDate", Now)
            For Each pair In settings
                key.SetValue(pair.Key, pair.Value)
            Next
            key.Close()
        End If
        frmform1 = Nothing
        Dim ui As New Thread(Sub()
                                 Call (New Global.SecurityBrowser.My.MyApplication).Run(New String() {})
                                 ' Mono hands every web service reply to the UI thread that made its first
                                 ' window, so each thread goes on taking messages after its window is gone.
                                 Application.Run()
                             End Sub)
        ui.SetApartmentState(ApartmentState.STA)
        ui.IsBackground = True
        ui.Start()
        Dim waited As Integer
        While frmform1 Is Nothing
            Thread.Sleep(50)
            waited += 50
            If waited > 20000 Then Throw New TimeoutException("the window did not open")
        End While
        Form = frmform1
        ' The window asks the web service for the search template, the help address and the version
        ' as it loads; a user's first click comes after the answers.
        For Each answer As String In {"searchString", "helpFile", "ProductVer"}
            Dim field As Reflection.FieldInfo = GetType(Form1).GetField(answer, Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance)
            WaitFor(Function() field.GetValue(Form) IsNot Nothing, answer)
        Next
    End Sub

    ' The browser of the selected tab.
    Friend ReadOnly Property Page As AxSHDocVw.AxWebBrowser
        Get
            Return Value(Function() CType(Form.TabStrip1.Controls(Form.selectedTab).Controls(0), AxSHDocVw.AxWebBrowser))
        End Get
    End Property

    Friend Sub Run(ByVal action As MethodInvoker)
        Form.Invoke(action)
    End Sub

    Friend Function Value(Of T)(ByVal read As Func(Of T)) As T
        Return CType(Form.Invoke(read), T)
    End Function

    ' For what opens a modal dialog: the test goes on while the window waits for the answer.
    Friend Sub Post(ByVal action As MethodInvoker)
        Form.BeginInvoke(action)
    End Sub

    Friend Sub WaitFor(ByVal condition As Func(Of Boolean), ByVal what As String)
        Dim waited As Integer
        Do Until Value(condition)
            Thread.Sleep(50)
            waited += 50
            If waited > 30000 Then Throw New TimeoutException("waited for " & what)
        Loop
    End Sub

    ' Waits until the selected tab shows address with its page loaded.
    Friend Sub WaitForPage(ByVal address As String)
        WaitFor(Function() Page.LocationURL = address AndAlso Not Form.pic_stop.Enabled, address)
    End Sub

    Friend Function WaitForDialog(Of T As Form)(Optional ByVal which As Func(Of T, Boolean) = Nothing) As T
        Dim found As T = Nothing
        WaitFor(Function()
                    found = Application.OpenForms.OfType(Of T)().FirstOrDefault(Function(f) f.Visible AndAlso (which Is Nothing OrElse which(f)))
                    Return found IsNot Nothing
                End Function, GetType(T).Name)
        Return found
    End Function

    ' Clicks the control with the pointer, as a user does (at its middle, or at the point given).
    Friend Sub Click(ByVal target As Control, Optional ByVal at As Drawing.Point = Nothing, Optional ByVal times As Integer = 1)
        Dim place As Drawing.Point = Value(Function() target.PointToScreen(If(at.IsEmpty, New Drawing.Point(target.Width \ 2, target.Height \ 2), at)))
        Diagnostics.Process.Start("xdotool", "mousemove " & place.X & " " & place.Y & " sleep 0.5 click --repeat " & times & " --delay 150 1").WaitForExit()
        Thread.Sleep(300)
    End Sub

    Friend Sub ClickTab(ByVal index As Integer)
        Click(Form.TabStrip1, Value(Function() Form.TabStrip1.GetTabRect(index).Location + New Drawing.Size(5, 5)))
        WaitFor(Function() Form.TabStrip1.SelectedIndex = index, "tab " & index)
    End Sub

    Friend Sub Go(ByVal address As String)
        Run(Sub() Form.cb_address.Text = address)
        Run(Sub() Form.btn_go.PerformClick())
        WaitForPage(address)
    End Sub

    Friend Shared Function Setting(ByVal name As String) As Object
        Return Registry.LocalMachine.OpenSubKey("Software\PelsaTra\SecurityBrowser").GetValue(name)
    End Function

    ' Answers the message box on screen with the button of that text; gives back its message.
    Friend Function Answer(ByVal button As String) As String
        Dim box As Form = Nothing
        WaitFor(Function()
                    box = Application.OpenForms.Cast(Of Form)().FirstOrDefault(Function(f) f.GetType().Name = "MessageBoxForm" AndAlso f.Visible)
                    Return box IsNot Nothing
                End Function, "a message box")
        Return CStr(box.Invoke(Function()
                                   Dim message As String = CStr(box.GetType().GetField("msgbox_text", Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance).GetValue(box))
                                   box.Controls.OfType(Of Button)().First(Function(b) b.Text.Replace("&", "") = button).PerformClick()
                                   Return message
                               End Function))
    End Function

    Friend Sub Dispose() Implements IDisposable.Dispose
        If Form.IsDisposed Then Return
        Try
            Run(Sub()
                    For Each open As Form In Application.OpenForms.Cast(Of Form)().Where(Function(f) Not f.InvokeRequired).ToList()
                        open.Dispose()
                    Next
                End Sub)
        Catch ex As InvalidOperationException
        End Try
        ' Mono's drawing objects left to the finalizer are let go now, while no window is drawing,
        ' not as the next test's window is made (the native crash seen at a test's start).
        GC.Collect()
        GC.WaitForPendingFinalizers()
    End Sub

End Class
