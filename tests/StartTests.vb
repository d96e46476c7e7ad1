Imports SecurityBrowser

Public Class StartTests

    <Fact>
    Public Sub Start_OpensTheStartPageAndListsStoredSearches()
        ' Two stored searches, sh1 and sh2: the start must list them in the search box in that
        ' order, put the start page in the address box and give the first tab its welcome title.
        Using browser As New Browser(New Dictionary(Of String, String) From {{"sh1", "tulips"}, {"sh2", "roses"}})
            browser.WaitForPage(Browser.StartPage)
            Assert.Equal("Welcome to Security Browser", browser.Value(Function() browser.Form.TabStrip1.Controls(0).Text))
            Assert.Equal(Browser.StartPage, browser.Value(Function() browser.Form.cb_address.Text))
            Assert.Equal({"tulips", "roses"}, browser.Value(Function() browser.Form.cb_search.Items.Cast(Of String)().ToArray()))
        End Using
    End Sub

End Class
