Public Class LCAmendmentRequestTests
    ' The accounts of stubs/LCApplications.csv: 100 has two LC numbers in org element 10 and one in 20,
    ' 200 has one in org element 10, and 300 has none.

    <Fact>
    Public Sub OpeningListsTheAccountsLCNumbersInTheOrgElementOnly()
        Dim browser As New Browser(100, 10)
        Assert.Equal({"0", "LC-2026-0001", "LC-2026-0002"}, browser.Options)
        Assert.Equal("0", browser.Selected)
        Assert.Null(browser.Message)
    End Sub

    <Fact>
    Public Sub AnAccountWithNoLCApplicationsGetsOnlyThePlaceholder()
        ' Account 300 has no rows, so the list holds only the "0" entry.
        Assert.Equal({"0"}, New Browser(300, 10).Options)
    End Sub

    <Fact>
    Public Sub PickingAnLCNumberClearsTheRemarkAndTheMessage()
        Dim browser As New Browser(100, 10)
        ' A failed save first makes the message visible, so its clearing can be observed.
        browser.Post(Browser.Save, "Submit")
        Assert.Equal("Select LC Number Type", browser.Message)
        ' Setting __EVENTTARGET to the list acts as its auto postback, and it still carries a
        ' typed remark that must be cleared.
        browser.Post(Browser.Remark, "typed first", "__EVENTTARGET", Browser.List, Browser.List, "LC-2026-0001")
        Assert.Equal("LC-2026-0001", browser.Selected)
        Assert.Equal("", browser.RemarkText)
        Assert.Null(browser.Message)
    End Sub

    <Fact>
    Public Sub SubmittingShowsTheRequestIdAndRefusesASecondRequestForTheSameLC()
        Dim browser As New Browser(100, 10)
        browser.Pick("LC-2026-0002")
        browser.Post(Browser.DateBox, "2026-12-20", Browser.Remark, "Extend expiry", Browser.Save, "Submit")
        ' The id is the stored request count plus one, so it is at least 1 but not fixed.
        Assert.Matches("^LCAmendment request submitted successfully and your Request ID is \[ [1-9][0-9]* \]$", browser.Message)
        Assert.Equal("", browser.RemarkText)
        Assert.Equal("LC-2026-0002", browser.Selected)
        Dim first As String = browser.Message

        browser.Post(Browser.DateBox, "2026-12-21", Browser.Remark, "Again", Browser.Save, "Submit")
        Assert.Equal("Request already submitted.", browser.Message)

        ' Another LC of the account has an application id of its own, so its request goes through.
        browser.Pick("LC-2026-0001")
        browser.Post(Browser.DateBox, "2026-12-22", Browser.Remark, "Raise amount", Browser.Save, "Submit")
        Assert.StartsWith("LCAmendment request submitted successfully", browser.Message)
        ' Each stored request raises the count, so the second id differs from the first.
        Assert.NotEqual(first, browser.Message)
    End Sub

    <Fact>
    Public Sub SubmittingWithoutAnLCNumberARemarkOrAnAmendmentDateShowsTheChecksMessages()
        Dim browser As New Browser(100, 10)
        ' The messages show the order of checks: LC number first, then remark, then amendment
        ' date.
        browser.Post(Browser.Remark, "A remark", Browser.Save, "Submit")
        Assert.Equal("Select LC Number Type", browser.Message)
        browser.Pick("LC-2026-0001")
        browser.Post(Browser.Save, "Submit")
        Assert.Equal("Enter Remark", browser.Message)
        browser.Post(Browser.Remark, "A remark", Browser.Save, "Submit")
        Assert.Equal("Enter Amendment Date", browser.Message)
    End Sub

    <Fact>
    Public Sub CancelEmptiesTheRemarkResetsTheListAndHidesTheMessage()
        Dim browser As New Browser(100, 10)
        browser.Pick("LC-2026-0001")
        browser.Post(Browser.Save, "Submit")
        Assert.Equal("Enter Remark", browser.Message)
        ' Cancel is posted with a remark typed, so its emptying is observable.
        browser.Post(Browser.Remark, "Not sent", Browser.Cancel, "Cancel")
        Assert.Equal("", browser.RemarkText)
        Assert.Equal("0", browser.Selected)
        Assert.Equal({"0", "LC-2026-0001", "LC-2026-0002"}, browser.Options)
        Assert.Null(browser.Message)
    End Sub
End Class
