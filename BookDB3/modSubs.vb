Option Explicit On

Imports SYRIRA
Imports LibLorbetoWin
Imports LibLorbetoWin.Globals.modGlobals

Module modSubs
    Private LangIDUsed As String
    Private Initialised As Boolean
    ''' <summary>
    ''' Indexed directly by BookFormats values, so every code must lie in 0 to 12. Unassigned slots
    ''' return Nothing.
    ''' </summary>
    Dim FormatNames(12) As String

    ''' <summary>
    ''' A book's format code; 0 means none is set.
    ''' </summary>
    Public Enum BookFormats
        Paperback = 1
        Hardback
        Reference
        Comic
        eBook
        Magazine
        VideoVHS
        WholeMusic
        Equipment
        Other
        DVD
        cdrom
    End Enum

#Region "Define constants"
    ''' <summary>
    ''' Pitch equals label size, so default labels touch: 3 × 10.2 = 30.6 across and 12 × 6.5 = 78
    ''' down, plus margins.
    ''' </summary>
    Public Const DefaultTopMargin As Double = 1.2, DefaultSideMargin As Double = 1.2, DefaultNumberDown As Short = 12, DefaultNumberAcross As Short = 3, DefaultLabelHeight As Double = 6.5, DefaultLabelWidth As Double = 10.2, DefaultHorizPitch As Double = 10.2, DefaultVertPitch As Double = 6.5, DefaultOrientation As Short = 1

    Public TopMargin As Single
    Public SideMargin As Single
    Public NumberDown As Short
    Public NumberAcross As Short
    Public LabelHeight As Single
    Public LabelWidth As Single
    Public HorizPitch As Single
    Public VertPitch As Single
    Public PaperSize As Short
    Public Orientation As Short
#End Region

    Private Sub SetupFormatNames()
        Initialised = True
        LangIDUsed = cLang.CurrentLanguage
        FormatNames(BookFormats.Paperback) = cLang.GetTranslation("Paperback")
        FormatNames(BookFormats.Hardback) = cLang.GetTranslation("Hardback")
        FormatNames(BookFormats.Reference) = cLang.GetTranslation("Reference")
        FormatNames(BookFormats.Comic) = cLang.GetTranslation("Comic")
        FormatNames(BookFormats.eBook) = cLang.GetTranslation("E-book")
        FormatNames(BookFormats.Magazine) = cLang.GetTranslation("Magazine")
        FormatNames(BookFormats.VideoVHS) = cLang.GetTranslation("Video")
        FormatNames(BookFormats.WholeMusic) = cLang.GetTranslation("CD/DVD")
        FormatNames(BookFormats.Equipment) = cLang.GetTranslation("Equipment")
        FormatNames(BookFormats.Other) = cLang.GetTranslation("Other")
        FormatNames(BookFormats.DVD) = cLang.GetTranslation("DVD")
        FormatNames(BookFormats.cdrom) = cLang.GetTranslation("CD-Rom")
    End Sub

    ''' <summary>
    ''' Names are rebuilt whenever the current language differs from the one used at the last build.
    ''' </summary>
    Public Function FormatName(ByVal FormatCode As BookFormats) As String
        If Initialised = False Then
            SetupFormatNames()
        End If
        If LangIDUsed <> cLang.CurrentLanguage Then
            SetupFormatNames()
        End If
        FormatName = FormatNames(FormatCode)
    End Function

    ''' <summary>
    ''' Returns once the file can be opened with reading and writing locked out. Missing or
    ''' read-only files, and an open failing other than on a lock, return at once.
    ''' </summary>
    Public Sub WaitUntilNotBusy(Filename As String)
        On Error GoTo ErrHandler

        Dim F As Short

        If cFile.FileExists(Filename) = False Then Exit Sub
        If cFile.isReadOnly(Filename) = True Then Exit Sub

        F = CType(FreeFile(), Short)
        FileOpen(F, Filename, OpenMode.Input, OpenAccess.Default, OpenShare.LockReadWrite)
        FileClose(F)
        Exit Sub
' Resume re-runs the failed open after a one-second pause with no retry limit, so this blocks for
' as long as the file stays locked. Any failure other than a sharing or lock violation, such as
' the file deleted meanwhile or refused for access rights, returns at once.
ErrHandler:
        If Err.GetException().HResult <> &H80070020 And Err.GetException().HResult <> &H80070021 Then Exit Sub
        cDelay.Sleep(1000)
        Resume
    End Sub
End Module
