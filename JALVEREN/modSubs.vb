' Blinks a control's background red to flag bad input.
Option Strict Off
Option Explicit On

Public Module modSubs

    Public Sub FlashRed(ByVal ControlItem As System.Windows.Forms.Control)
        Try
            Dim lcntr As Integer

            ' Runs three red-then-white cycles, calling DoEvents before each sleep so each colour
            ' paints; the control ends white whatever its earlier colour.
            For lcntr = 1 To 3
                ControlItem.BackColor = System.Drawing.Color.Red
                System.Windows.Forms.Application.DoEvents()
                LibLorbetoWin.cDelay.Sleep(100)
                ControlItem.BackColor = System.Drawing.Color.White
                System.Windows.Forms.Application.DoEvents()
                LibLorbetoWin.cDelay.Sleep(100)
            Next
        Catch ex As Exception
        End Try
    End Sub
End Module
