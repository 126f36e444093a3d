' Form code in which clicking Label3 passes a fixed web address to cWWW.WebSiteVisit; Option
' Strict Off permits late binding and implicit narrowing conversions.
Option Strict Off
Option Explicit On

Imports LibLorbetoWin.Globals.modGlobals

Partial Friend Class frmZ39
	
	Private Sub Label3_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles Label3.Click
		cWWW.WebSiteVisit("http://targettest.indexdata.com/")
	End Sub
	
	Private Sub cmdLookup_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdLookup.Click
	End Sub
End Class
