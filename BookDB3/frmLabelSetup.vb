Imports LibLorbetoWin.Globals

Friend Class frmLabelSetup
	Inherits System.Windows.Forms.Form
  'Used to calcuate the label positions on the page.
  'Measements are in cm. From table equivalents given
  'next to printer setup options.

  Public Accepted As Boolean
  ''' <summary>
  ''' Every settings key read and written here starts with this text, so separate label layouts can
  ''' keep their own stored values; it must be set before the form loads, because Load reads with
  ''' it.
  ''' </summary>
  Public Prefix As String

  ''' <summary>
  ''' A4 paper is 29.7 by 21 cm, kept in the same units as the label measurements.
  ''' </summary>
  Private Const A4Long As Double = 29.7
  Private Const A4Short As Int16 = 21

  ''' <summary>
  ''' Letter paper is 11 by 8.5 inches; 11 x 2.54 = 27.94 cm.
  ''' </summary>
  Private Const LetterLong As Double = 27.94
  ''' <summary>
  ''' 8.5 inches x 2.54 = 21.59 cm.
  ''' </summary>
  Private Const LetterShort As Double = 21.59

  ''' <summary>
  ''' Orientation 1 is portrait and 2 landscape; PaperSize holds the paper's PaperKind (A4 unless
  ''' Letter was chosen). Str and Val always use a point for decimals, as the settings do.
  ''' </summary>
  Private Sub frmLabelSetup_Load(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles MyBase.Load
    On Error GoTo ErrHandler

    ' Str puts a leading space before positive numbers, so Str(1.5) gives " 1.5"; Val reads that
    ' back as 1.5, and the Trim calls below strip the space before display.
    TopMargin = Val(cSettings.sGet(Prefix & "TopMargin", Str(DefaultTopMargin)))
    SideMargin = Val(cSettings.sGet(Prefix & "SideMargin", Str(DefaultSideMargin)))
    NumberDown = cSettings.sGet(Prefix & "NumberDown", CInt(DefaultNumberDown))
    NumberAcross = cSettings.sGet(Prefix & "NumberAcross", CInt(DefaultNumberAcross))
    LabelHeight = Val(cSettings.sGet(Prefix & "LabelHeight", Str(DefaultLabelHeight)))
    LabelWidth = Val(cSettings.sGet(Prefix & "LabelWidth", Str(DefaultLabelWidth)))
    HorizPitch = Val(cSettings.sGet(Prefix & "HorizPitch", Str(DefaultHorizPitch)))
    VertPitch = Val(cSettings.sGet(Prefix & "VertPitch", Str(DefaultVertPitch)))
    PaperSize = cSettings.sGet(Prefix & "PaperSize", CInt(System.Drawing.Printing.PaperKind.A4))
    Orientation = cSettings.sGet(Prefix & "Orientation", CInt(DefaultOrientation))

    txtTopMargin.Text = Trim(Str(TopMargin))
    txtSideMargin.Text = Trim(Str(SideMargin))
    TxtNumberDown.Text = Trim(Str(NumberDown))
    txtNumberAcross.Text = Trim(Str(NumberAcross))
    txtLabelHeight.Text = Trim(Str(LabelHeight))
    txtLabelWidth.Text = Trim(Str(LabelWidth))
    txtHorPitch.Text = Trim(Str(HorizPitch))
    txtVertPitch.Text = Trim(Str(VertPitch))

    cmbOrientation.Items.Clear()
    cmbOrientation.Items.Add(cLang.GetTranslation("Portrait"))
    cmbOrientation.Items.Add(cLang.GetTranslation("Landscape"))
    ' Any stored orientation other than 2 is shown as Portrait.
    If Orientation = 2 Then cmbOrientation.SelectedIndex = 1 Else cmbOrientation.SelectedIndex = 0

    cmbPaperSize.Items.Clear()
    cmbPaperSize.Items.Add("A4")
    cmbPaperSize.Items.Add("Letter")
    ' Any stored paper kind other than Letter is shown as A4.
    If PaperSize = System.Drawing.Printing.PaperKind.Letter Then cmbPaperSize.SelectedIndex = 1 Else cmbPaperSize.SelectedIndex = 0

    cLang.TranslateForm(Me)
    Exit Sub
ErrHandler:
    cLog.AddAction(Err.Description, System.Reflection.MethodBase.GetCurrentMethod)
    ' After logging, Resume Next carries on with the following statement, so one unreadable
    ' setting does not stop the rest of the form from filling in.
    Resume Next
  End Sub

  Private Sub cmdOK_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cmdOK.Click
    On Error GoTo ErrHandler

    ' Val reads digits up to the first character it cannot use, so "2.5cm" gives 2.5 and empty or
    ' non-numeric text gives 0, with no error raised.
    TopMargin = Val(txtTopMargin.Text)
    SideMargin = Val(txtSideMargin.Text)
    NumberDown = Val(TxtNumberDown.Text)
    NumberAcross = Val(txtNumberAcross.Text)
    LabelHeight = Val(txtLabelHeight.Text)
    LabelWidth = Val(txtLabelWidth.Text)
    HorizPitch = Val(txtHorPitch.Text)
    VertPitch = Val(txtVertPitch.Text)
    ' Combo index 0 or 1 becomes orientation 1 or 2, matching the values Load tests for.
    Orientation = cmbOrientation.SelectedIndex + 1
    If cmbPaperSize.SelectedIndex = 1 Then PaperSize = System.Drawing.Printing.PaperKind.Letter Else PaperSize = System.Drawing.Printing.PaperKind.A4

    ' Saving starts only after every box is parsed, so the stored values are the ones Load will
    ' read back next time under the same Prefix.
    cSettings.sSet(Prefix & "TopMargin", TopMargin)
    cSettings.sSet(Prefix & "SideMargin", SideMargin)
    cSettings.sSet(Prefix & "NumberDown", NumberDown)
    cSettings.sSet(Prefix & "NumberAcross", NumberAcross)
    cSettings.sSet(Prefix & "LabelHeight", LabelHeight)
    cSettings.sSet(Prefix & "LabelWidth", LabelWidth)
    cSettings.sSet(Prefix & "HorizPitch", HorizPitch)
    cSettings.sSet(Prefix & "VertPitch", VertPitch)
    cSettings.sSet(Prefix & "PaperSize", PaperSize)
    cSettings.sSet(Prefix & "Orientation", Orientation)

    ' Only OK sets this flag; Cancel and closing the window leave it untouched, so the caller can
    ' tell whether the new layout was saved.
    Accepted = True
    Me.Close()
    Exit Sub
ErrHandler:
    cLog.AddAction(Err.Description, System.Reflection.MethodBase.GetCurrentMethod)
    Resume Next
  End Sub

  Private Sub cmdCancel_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cmdCancel.Click
    ' Nothing is parsed or saved here, so the stored settings keep their previous values.
    Me.Close()
  End Sub
End Class
