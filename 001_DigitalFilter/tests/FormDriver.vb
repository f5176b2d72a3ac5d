' Shows a form and works its controls as a user does; the DigitalOutput tests share this file.
Public Class FormDriver
    Implements IDisposable

    Public ReadOnly Form As Form

    Public Sub New(form As Form)
        Me.Form = form
        form.Show()
    End Sub

    Public Sub Dispose() Implements IDisposable.Dispose
        Form.Dispose()
    End Sub

    Public Function Find(Of T As Control)(name As String) As T
        Return CType(Form.Controls.Find(name, True)(0), T)
    End Function

    ' Clicks a button and returns how many error boxes it opened, closing each so the run goes on.
    Public Function Click(name As String) As Integer
        Dim errorBoxes As Integer = 0
        Dim closer As New Timer With {.Interval = 100}
        AddHandler closer.Tick, Sub()
                                    For Each open As Form In Application.OpenForms.Cast(Of Form)().ToList()
                                        If open.Text = "Error" Then errorBoxes += 1 : open.Close()
                                    Next
                                End Sub
        closer.Start()
        Find(Of Button)(name).PerformClick()
        closer.Dispose()
        Return errorBoxes
    End Function

    ' Reads one of the form's private fields, such as the driver session it holds.
    Public Function Field(Of T)(name As String) As T
        Return CType(Form.GetType().GetField(name, Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance).GetValue(Form), T)
    End Function

    ' Types the resource name and clicks Initialize; returns how many error boxes it opened.
    Public Function Initialize(resourceName As String) As Integer
        Find(Of TextBox)("dioStr").Text = resourceName
        Return Click("initButton")
    End Function
End Class
