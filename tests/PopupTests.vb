Imports SecurityBrowser

''' <summary>
''' Checks how the popup blocker settings and a page's window.open features shape the windows the
''' browser opens.
''' </summary>
Public Class PopupTests

    Private Shared Function Opener(ByVal features As String) As String
        Pages.Serve("popup.htm", "<html><head><title>Popup</title></head><body>popup</body></html>")
        ' The script opens popup.htm, relative to Site, as soon as the opener loads, and passes
        ' features straight into window.open.
        Return Pages.Serve("opener.htm", "<html><body>opener<script>window.open('popup.htm', 'ad', '" & features & "');</script></body></html>")
    End Function

    ' Settings after the first run (which turns the ad blocker on) with these popup flags.
    Private Shared Function Flags(ByVal blockerOn As String, ByVal blockAll As String) As Dictionary(Of String, String)
        ' "T" switches a flag on and "" leaves it off, the same form Settings saves; doonce and
        ' StartPage1 make the browser start as it would after its first run, on the test start
        ' page.
        Return New Dictionary(Of String, String) From {{"doonce", "1"}, {"StartPage1", Browser.StartPage}, {"PopupBlockerOn", blockerOn}, {"BlockAllPopups", blockAll}}
    End Function

    Private Shared Function Popup(ByVal browser As Browser) As Form1
        ' A popup comes up as a second Form1, so any Form1 other than the main form counts as the
        ' popup.
        Return browser.WaitForDialog(Of Form1)(Function(window) window IsNot browser.Form)
    End Function

    Private Shared Function Shows(ByVal window As Form1) As String
        Return CStr(window.Invoke(Function() window.AxWebBrowser1.LocationURL))
    End Function

    <Fact>
    Public Sub BlockAll_CancelsThePopup()
        Dim page As String = Opener("")
        Using browser As New Browser(Flags("T", "T"))
            browser.WaitForPage(Browser.StartPage)
            ' Cleared after the start page has loaded, so that only requests made from here on are
            ' checked.
            Pages.Requested.Clear()
            browser.Go(page)
            Threading.Thread.Sleep(1500)
            ' After 1.5 seconds only one Form1 is found among those owned by the thread running
            ' this check, and popup.htm was not fetched, so the popup was stopped before any
            ' request.
            Assert.Equal(1, browser.Value(Function() Application.OpenForms.OfType(Of Form1)().Count(Function(window) Not window.InvokeRequired)))
            Assert.DoesNotContain("popup.htm", Pages.Requested)
        End Using
    End Sub

    <Fact>
    Public Sub BlockAds_OpensTheAdInAWindowThatSkipsTheHomePagesAndClosesWithoutAsking()
        Dim page As String = Opener("")
        Using browser As New Browser(Flags("T", ""))
            browser.WaitForPage(Browser.StartPage)
            browser.Go(page)
            Dim window As Form1 = Popup(browser)
            browser.WaitFor(Function() Shows(window) = Pages.Site & "popup.htm", "the popup's page")
            ' The popup window does not open the home pages: the Go1HomePage setting reads False.
            Assert.Equal("False", Browser.Setting("Go1HomePage"))
            ' Exit closes the popup at once, with no question to answer, and disposes it.
            window.Invoke(Sub() window.ExitToolStripMenuItem.PerformClick())
            Assert.True(window.IsDisposed)
            ' A popup of another site is taken for an ad: its page is not loaded.
            Pages.Serve("ad.htm", "<html><body>ad</body></html>")
            Pages.Requested.Clear()
            ' The blocker setting is the same, but the popup's address is on OtherSite, a
            ' different domain from the opener's.
            browser.Go(Pages.Serve("adopener.htm", "<html><body>opener<script>window.open('" & Pages.OtherSite & "ad.htm', 'ad', '');</script></body></html>"))
            Popup(browser)
            Threading.Thread.Sleep(1500)
            ' A window still comes up, yet ad.htm is not requested.
            Assert.DoesNotContain("ad.htm", Pages.Requested)
        End Using
    End Sub

    <Fact>
    Public Sub Allowed_OpensThePopupInANewWindow()
        Dim page As String = Opener("")
        Using browser As New Browser(Flags("", ""))
            browser.WaitForPage(Browser.StartPage)
            browser.Go(page)
            Dim window As Form1 = Popup(browser)
            browser.WaitFor(Function() Shows(window) = Pages.Site & "popup.htm", "the popup's page")
        End Using
    End Sub

    <Fact>
    Public Sub PopupWindow_TakesTheBarsSizeAndBorderThePageAsks()
        ' Asks for no toolbar, no menu bar, a fixed size and a 300 by 200 page.
        Dim page As String = Opener("toolbar=no,menubar=no,resizable=no,width=300,height=200")
        Using browser As New Browser()
            browser.WaitForPage(Browser.StartPage)
            browser.Go(page)
            Dim window As Form1 = Popup(browser)
            browser.WaitFor(Function() Shows(window) = Pages.Site & "popup.htm", "the popup's page")
            ' Both bars are hidden and the border no longer allows resizing; the form is 300 wide
            ' as asked but 275 high, 75 pixels more than the 200 requested.
            Assert.Equal({False, False}, window.Invoke(Function() {window.MenuStrip1.Visible, window.Panel1.Visible}))
            Assert.Equal(FormBorderStyle.FixedSingle, window.Invoke(Function() window.FormBorderStyle))
            Assert.Equal(New Drawing.Size(300, 275), window.Invoke(Function() window.Size))
        End Using
    End Sub

    <Fact>
    Public Sub Keys_F5RefreshesCtrlFFindsAndBrowserKeysAreSwallowed()
        Dim page As String = Pages.Serve("keys.htm", "<html><body>before</body></html>")
        Using browser As New Browser()
            browser.WaitForPage(Browser.StartPage)
            browser.Go(page)
            Dim handle As IntPtr = browser.Value(Function() browser.Page.Handle)
            ' Builds a WM_KEYDOWN message (0x100) for the page's window, with the given key as its
            ' key code.
            Dim key = Function(code As Keys) Message.Create(handle, &H100, New IntPtr(code), IntPtr.Zero)
            ' The page is served again with new text so that a refresh can be told apart from the
            ' copy already on screen.
            Pages.Serve("keys.htm", "<html><body>after</body></html>")
            ' True means the filter handled F5 itself; the page then reloads and shows the new
            ' text.
            Assert.True(browser.Value(Function() browser.Form.PreFilterMessage(key(Keys.F5))))
            browser.WaitFor(Function() browser.Page.Controls(0).Text = "after", "the page again")
            ' Browser Back is swallowed: the filter reports the key as handled, and the page's
            ' address stays the same.
            Assert.True(browser.Value(Function() browser.Form.PreFilterMessage(key(Keys.BrowserBack))))
            Assert.Equal(page, browser.Page.LocationURL)
            ' False means the Control key on its own passes through to the page.
            Assert.False(browser.Value(Function() browser.Form.PreFilterMessage(key(Keys.ControlKey))))
            ' F is posted because it opens the Find dialog, which the test waits for and then
            ' cancels.
            browser.Post(Sub() browser.Form.PreFilterMessage(key(Keys.F)))
            Dim find As Find = browser.WaitForDialog(Of Find)()
            find.Invoke(Sub() find.btnCancel.PerformClick())
        End Using
    End Sub

End Class
