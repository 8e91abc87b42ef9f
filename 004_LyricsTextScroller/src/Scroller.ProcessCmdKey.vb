' Catches keys before any control gets them: plus and minus are swallowed, Return closes the form
' once it has loaded, and all other keys get the default handling.
Imports System.Runtime.InteropServices
Imports System.Management
Imports System.IO.Ports

Partial Public Class Scroller
	Inherits System.Windows.Forms.Form

	Public Sub Drum_beat_Click()
		OpenAudio()
	End Sub

	Protected Overrides Function ProcessCmdKey( _
																ByRef msg As Message, _
																keyData As Keys _
														) As Boolean

		Select Case keyData
			Case Keys.Add
				Return True
			Case Keys.Subtract
				Return True
			Case Keys.Return
				' Return is still consumed before loading finishes, so it never reaches a control.
				If FormLoaded Then Me.Close()
				Return True

		End Select
		Return MyBase.ProcessCmdKey(msg, keyData)
	End Function
End Class
