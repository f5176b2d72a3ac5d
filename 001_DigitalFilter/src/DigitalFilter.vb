' Connects to the instrument at the VISA address typed in dioStr, then sets the instrument's
' digital filter; the filter button starts disabled and is enabled once Initialize succeeds.
Option Strict Off
Option Explicit On 
Imports System
Imports System.ComponentModel
Imports System.Windows.Forms
Imports Ivi.Visa.Interop
Imports Agilent.AgilentU2121.Interop


Public Class DigitalFilter

	<STAThread()> Shared Sub Main()
		Application.Run(New DigitalFilter)
	End Sub

	Public Sub New()
		MyBase.New()

		'This call is required by the Windows Form Designer.
		InitializeComponent()

	End Sub

	''' <summary>
	''' Assigned in initButton_Click and read by filterButton_Click, which can only run after
	''' that button is enabled.
	''' </summary>
	Private agilentU2121 As AgilentU2121Class

	Private Sub initButton_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles initButton.Click
		On Error GoTo Failure

		If Not agilentU2121 Is Nothing AndAlso agilentU2121.Initialized Then agilentU2121.Close()
		agilentU2121 = New AgilentU2121Class
		agilentU2121.Initialize(dioStr.Text, True, True, "")
		' Reached only when Initialize raises no error, so a failed open leaves the filter
		' button as it was.
		filterButton.Enabled = True
		Exit Sub
Failure:
		MsgBox("Open failed on " & Me.dioStr.Text & " " & Err.Description, MsgBoxStyle.OkOnly, "Error")
	End Sub

	Private Sub filterButton_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles filterButton.Click
		On Error GoTo Failure

		' If setting Interval raises an error, the jump to Failure skips enabling the filter.
		agilentU2121.DigitalFilter.Interval = 1
		agilentU2121.DigitalFilter.Enabled = True
		Exit Sub
Failure:
		MsgBox("Fail to enable Digital Filter. " & Err.Description, MsgBoxStyle.OkOnly, "Error")
	End Sub
End Class
