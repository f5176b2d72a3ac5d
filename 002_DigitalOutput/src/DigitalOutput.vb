' Connects to a digital I/O instrument and exercises one output channel. The Initialize handler
' opens a driver session on the typed resource name and enables writing, and the write handler
' writes 255 to OutputChannel1 and lists the word read back. Errors in either handler show a
' message box.
Imports Agilent.AgilentU2121.Interop

Partial Public Class DigitalOutput

    Private agilentU2121 As AgilentU2121Class

    Public Sub New()
        MyBase.New()

        'This call is required by the Windows Form Designer.
        InitializeComponent()

        'Add any initialization after the InitializeComponent() call

    End Sub

    <STAThread()> _
    Shared Sub Main()
        Application.Run(New DigitalOutput)
    End Sub

    Private Sub initButton_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles initButton.Click
        On Error GoTo Failure
        If Not agilentU2121 Is Nothing AndAlso agilentU2121.Initialized Then agilentU2121.Close()
        agilentU2121 = New AgilentU2121Class
        agilentU2121.Initialize(dioStr.Text, True, True, "")
        ' The write button is enabled only here, after Initialize succeeds, so the write handler
        ' cannot run before a session object exists.
        writeButton.Enabled = True
        Exit Sub
Failure:
        MsgBox("Open failed on " & dioStr.Text & " " & Err.Description, , "Error")
    End Sub

    Private Sub writeButton_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles writeButton.Click
        On Error GoTo Failure
        With agilentU2121.OutputChannels("OutputChannel1")
            .WriteWord(255)
            Dim result As Integer
            .QueryLastWord(result)
            resultBox.Items.Add("Output Channel1: " & Str(result))
        End With
        Exit Sub
Failure:
        MsgBox("Fail to write word for Output Channel 1. " & Err.Description, , "Error")
    End Sub
End Class
