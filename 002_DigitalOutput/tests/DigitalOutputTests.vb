' Drives the DigitalOutput form as its user does: type a resource name, click Initialize, then Write Word.
Imports Agilent.AgilentU2121.Interop

Public Class DigitalOutputTests
    Implements IDisposable

    ''' <summary>
    ''' Each test gets its own instance, and so its own shown DigitalOutput form, which Dispose
    ''' removes afterwards.
    ''' </summary>
    Private ReadOnly user As New FormDriver(New Global.DigitalOutput.DigitalOutput)

    Public Sub Dispose() Implements IDisposable.Dispose
        user.Dispose()
    End Sub

    <Fact>
    Public Sub InitializeOnWellFormedResourceNameEnablesWriteWord()
        ' Zero means clicking Initialize opened no error box.
        Assert.Equal(0, user.Initialize("GPIB0::7::INSTR"))
        Assert.True(user.Find(Of Button)("writeButton").Enabled)
    End Sub

    <Fact>
    Public Sub WriteWordListsTheWordReadBack()
        user.Initialize("GPIB0::7::INSTR")
        Assert.Equal(0, user.Click("writeButton"))
        ' After Write Word, the result list must hold this single entry and nothing else.
        Assert.Equal({"Output Channel1:  255"}, user.Find(Of ListBox)("resultBox").Items.Cast(Of String)())
    End Sub

    <Fact>
    Public Sub InitializeOnEmptyResourceNameShowsErrorBoxAndLeavesWriteWordDisabled()
        ' An empty name must open one error box and leave Write Word disabled.
        Assert.Equal(1, user.Initialize(""))
        Assert.False(user.Find(Of Button)("writeButton").Enabled)
    End Sub

    <Fact>
    Public Sub InitializeAgainAndClosingTheFormEachCloseTheOpenSession()
        user.Initialize("GPIB0::7::INSTR")
        Dim first = user.Field(Of AgilentU2121Class)("agilentU2121")
        user.Initialize("GPIB0::7::INSTR")
        ' Initializing again must close the session read before it.
        Assert.False(first.Initialized)
        Dim second = user.Field(Of AgilentU2121Class)("agilentU2121")
        ' Closing the form must close the session held after the second Initialize.
        user.Form.Close()
        Assert.False(second.Initialized)
    End Sub
End Class
