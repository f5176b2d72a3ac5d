' Drives the DigitalFilter form as its user does: type a resource name, click Initialize, then Set Filter.
Imports Agilent.AgilentU2121.Interop

Public Class DigitalFilterTests
    Implements IDisposable

    ''' <summary>
    ''' xUnit builds a new instance for each test, so every test works on a freshly shown form that
    ''' Dispose removes afterwards.
    ''' </summary>
    Private ReadOnly user As New FormDriver(New Global.DigitalFilter.DigitalFilter)

    Public Sub Dispose() Implements IDisposable.Dispose
        user.Dispose()
    End Sub

    <Fact>
    Public Sub InitializeOnWellFormedResourceNameEnablesSetFilter()
        ' Zero means clicking Initialize opened no error box.
        Assert.Equal(0, user.Initialize("USB0::2391::5912::MY49110012::INSTR"))
        Assert.True(user.Find(Of Button)("filterButton").Enabled)
    End Sub

    <Fact>
    Public Sub SetFilterEnablesTheFilterWithIntervalOne()
        user.Initialize("USB0::2391::5912::MY49110012::INSTR")
        Assert.Equal(0, user.Click("filterButton"))
        ' Reads the form's private session through reflection so the test can check what the click
        ' set on it.
        Dim driver = user.Field(Of AgilentU2121Class)("agilentU2121")
        Assert.Equal(1.0, driver.DigitalFilter.Interval)
        Assert.True(driver.DigitalFilter.Enabled)
    End Sub

    <Fact>
    Public Sub InitializeOnEmptyResourceNameShowsErrorBoxAndLeavesSetFilterDisabled()
        ' An empty resource name must open exactly one error box.
        Assert.Equal(1, user.Initialize(""))
        Assert.False(user.Find(Of Button)("filterButton").Enabled)
    End Sub

    <Fact>
    Public Sub InitializeAgainAndClosingTheFormEachCloseTheOpenSession()
        user.Initialize("USB0::2391::5912::MY49110012::INSTR")
        Dim first = user.Field(Of AgilentU2121Class)("agilentU2121")
        user.Initialize("USB0::2391::5912::MY49110012::INSTR")
        ' The session read before the second Initialize must have been closed by it.
        Assert.False(first.Initialized)
        Dim second = user.Field(Of AgilentU2121Class)("agilentU2121")
        ' Closing the form must also close the session held after the second Initialize.
        user.Form.Close()
        Assert.False(second.Initialized)
    End Sub
End Class
