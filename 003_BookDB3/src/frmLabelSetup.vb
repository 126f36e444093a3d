Friend Class frmLabelSetup
	Inherits System.Windows.Forms.Form
  'Used to calcuate the label positions on the page.
  'Measements are in cm. From table equivalents given
  'next to printer setup options.

  Public Accepted As Boolean
  Public Prefix As String

  Private Const A4Long As Double = 29.7
  Private Const A4Short As Int16 = 21

  ''' <summary>
  ''' Letter paper is 11 by 8.5 inches; 11 x 2.54 = 27.94 cm.
  ''' </summary>
  Private Const LetterLong As Double = 27.94
  Private Const LetterShort As Double = 21.59
End Class
