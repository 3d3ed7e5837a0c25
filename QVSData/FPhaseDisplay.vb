' Holds a quake ID and a network ID that other code sets through write-only properties, and lets
' the user copy the phase text shown on the active tab to the clipboard.
Option Strict Off

Imports QVSMapping.FPhasePick
Imports QVSData.FDataFromDB

Public Class FPhaseDisplay

	Private m_strQuakeID As String = ""
	Private m_strNetworkID As String = ""

	Friend WriteOnly Property QuakeID() As String
		Set(ByVal strQuakeID As String)
			m_strQuakeID = strQuakeID
		End Set
	End Property

	Friend WriteOnly Property NetworkID() As String
		Set(ByVal strNetworkID As String)
			m_strNetworkID = strNetworkID
		End Set
	End Property

	Private Sub WriteUSGSPhaseData()

	End Sub

	Private Sub FPhaseDisplay_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Me.Load

	End Sub

	Private Sub Timer1_Tick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Timer1.Tick

	End Sub

	Private Sub cmsClipboard_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmsClipboard.Click
		Clipboard.Clear()
		' Tab index 0 copies txtPhase1 and index 1 copies txtPhase2; any other index leaves the
		' clipboard cleared, because Clear runs first.
		Select Case TabControl1.SelectedIndex
			Case 0
				Clipboard.SetText(txtPhase1.Text, TextDataFormat.Text)
			Case 1
				Clipboard.SetText(txtPhase2.Text, TextDataFormat.Text)
		End Select
	End Sub
End Class
