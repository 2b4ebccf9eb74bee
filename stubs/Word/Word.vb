' Stand-in for Microsoft Word and its interop types, which can't be had here: only the members
' that Form1 uses. CreateObject("Word.Application") makes WordApplication, which works on .docx
' files through the DocumentFormat.OpenXml package. Its limits: a binary .doc file is refused,
' a match that spans two runs is not found, and Find's replacement gives only its highlight,
' never its text.
Namespace Microsoft.Office.Core

    Public Enum MsoAutomationSecurity
        msoAutomationSecurityForceDisable = 3
    End Enum

End Namespace

Namespace Microsoft.Office.Interop.Word

    Public Enum WdColorIndex
        wdNoHighlight = 0
        wdBlue = 2
        wdTurquoise = 3
        wdBrightGreen = 4
        wdPink = 5
        wdRed = 6
        wdYellow = 7
        wdGreen = 11
        wdDarkRed = 13
        wdGray25 = 16
    End Enum

    Public Enum WdAlertLevel
        wdAlertsNone = 0
    End Enum

    Public Enum WdFindWrap
        wdFindContinue = 1
    End Enum

    Public Enum WdReplace
        wdReplaceAll = 2
    End Enum

    Public Interface Application
        ReadOnly Property Documents As Documents
        Property DisplayAlerts As WdAlertLevel
        Property ScreenUpdating As Boolean
        Property AutomationSecurity As Core.MsoAutomationSecurity
        ReadOnly Property Options As Options
        ReadOnly Property Selection As Selection
        Sub Quit(Optional SaveChanges As Boolean = False)
    End Interface

    <ProgId("Word.Application")>
    Public Class WordApplication
        Implements Application

        Public ReadOnly Property Documents As New Documents Implements Application.Documents
        ''' <summary>
        ''' This stub only stores DisplayAlerts, ScreenUpdating and AutomationSecurity and never
        ''' reads them, whereas Word acts on each of them.
        ''' </summary>
        Public Property DisplayAlerts As WdAlertLevel Implements Application.DisplayAlerts
        Public Property ScreenUpdating As Boolean = True Implements Application.ScreenUpdating
        Public Property AutomationSecurity As Core.MsoAutomationSecurity Implements Application.AutomationSecurity
        Public ReadOnly Property Options As New Options Implements Application.Options
        Public ReadOnly Property Selection As Selection Implements Application.Selection

        Public Sub New()
            Selection = New Selection(Me)
        End Sub

        ' Closes what is still open, unsaved unless SaveChanges.
        Public Sub Quit(Optional SaveChanges As Boolean = False) Implements Application.Quit
            For Each doc In Documents.Items.ToArray()
                doc.Close(SaveChanges)
            Next
        End Sub
    End Class

    ''' <summary>
    ''' Of these options, only DefaultHighlightColorIndex is read in this stub, by Find.Execute; the
    ''' spelling and grammar settings have no effect here, unlike in Word.
    ''' </summary>
    Public Class Options
        Public Property CheckGrammarAsYouType As Boolean = True
        Public Property SaveNormalPrompt As Boolean = True
        Public Property CheckGrammarWithSpelling As Boolean = True
        Public Property SuggestSpellingCorrections As Boolean = True
        Public Property DefaultHighlightColorIndex As WdColorIndex = WdColorIndex.wdYellow
    End Class

    Public Class Documents
        ' The open documents; the last one is the active document.
        Friend ReadOnly Items As New List(Of Document)

        Public Function Open(FileName As String) As Document
            If Not FileName.EndsWith(".docx", StringComparison.OrdinalIgnoreCase) Then
                Throw New NotSupportedException("The Word stand-in opens .docx files only, not binary .doc files: " & FileName)
            End If
            Dim doc As New Document(Me, WordprocessingDocument.Open(FileName, True, New OpenSettings With {.AutoSave = False}))
            Items.Add(doc)
            Return doc
        End Function
    End Class

    Public Class Document
        Private ReadOnly owner As Documents
        Private ReadOnly package As WordprocessingDocument

        Friend Sub New(owner As Documents, package As WordprocessingDocument)
            Me.owner = owner
            Me.package = package
        End Sub

        Friend ReadOnly Property Body As Body
            Get
                Return package.MainDocumentPart.Document.Body
            End Get
        End Property

        Public Function Range() As Range
            Return New Range(Body)
        End Function

        ' Saves over the file when SaveChanges is True.
        Public Sub Close(Optional SaveChanges As Boolean = False)
            If SaveChanges Then package.Save()
            package.Dispose()
            owner.Items.Remove(Me)
        End Sub
    End Class

    Public Class Range
        Private ReadOnly body As Body

        Friend Sub New(body As Body)
            Me.body = body
        End Sub

        Public WriteOnly Property HighlightColorIndex As WdColorIndex
            Set(value As WdColorIndex)
                For Each h In body.Descendants(Of Highlight)().ToList()
                    h.Remove()
                Next
                If value <> WdColorIndex.wdNoHighlight Then
                    For Each r In body.Descendants(Of Run)()
                        SetHighlight(r, value)
                    Next
                End If
            End Set
        End Property
    End Class

    Public Class Selection
        Public ReadOnly Property Find As Find

        Friend Sub New(app As WordApplication)
            Find = New Find(app)
        End Sub
    End Class

    Public Class Replacement
        Public Property Highlight As Boolean
        Public Property Text As String = ""

        Public Sub ClearFormatting()
            Highlight = False
        End Sub
    End Class

    Public Class Find
        Private ReadOnly app As WordApplication

        Public ReadOnly Property Replacement As New Replacement
        Public Property Text As String = ""
        ''' <summary>
        ''' Execute reads only Text, MatchCase and Replacement.Highlight; Forward, Wrap, Format,
        ''' MatchWholeWord, MatchByte, MatchWildcards, MatchSoundsLike and MatchAllWordForms are
        ''' stored but ignored, while Word applies them to its search.
        ''' </summary>
        Public Property Forward As Boolean = True
        Public Property Wrap As WdFindWrap
        Public Property Format As Boolean
        Public Property MatchCase As Boolean
        Public Property MatchWholeWord As Boolean
        Public Property MatchByte As Boolean
        Public Property MatchWildcards As Boolean
        Public Property MatchSoundsLike As Boolean
        Public Property MatchAllWordForms As Boolean

        Friend Sub New(app As WordApplication)
            Me.app = app
        End Sub

        ' The stand-in looks for text alone, so there is no formatting to clear.
        Public Sub ClearFormatting()
        End Sub

        ' Looks for Text in the active document's body, one run at a time, ignoring case unless
        ' MatchCase. With wdReplaceAll and Replacement.Highlight, each occurrence is split into a
        ' run of its own in the colour of Options.DefaultHighlightColorIndex. Returns whether
        ' Text was found.
        Public Function Execute(Optional Replace As WdReplace = Nothing) As Boolean
            If Text = "" Then Return False
            Dim cmp = If(MatchCase, StringComparison.Ordinal, StringComparison.OrdinalIgnoreCase)
            Dim found As Boolean = False
            For Each t In app.Documents.Items.Last().Body.Descendants(Of Wordprocessing.Text)().ToList()
                Dim s As String = t.Text, pos As Integer = 0, k As Integer = s.IndexOf(Text, cmp)
                If k < 0 Then Continue For
                found = True
                If Replace <> WdReplace.wdReplaceAll OrElse Not Replacement.Highlight Then Continue For
                Dim run As Run = t.Parent
                Dim pieces As New List(Of Run)
                Do While k >= 0
                    If k > pos Then pieces.Add(NewRun(run, s.Substring(pos, k - pos)))
                    pieces.Add(NewRun(run, s.Substring(k, Text.Length)))
                    SetHighlight(pieces.Last(), app.Options.DefaultHighlightColorIndex)
                    pos = k + Text.Length
                    k = s.IndexOf(Text, pos, cmp)
                Loop
                If pos < s.Length Then pieces.Add(NewRun(run, s.Substring(pos)))
                ' What followed the text in its run moves into a run after the pieces.
                Dim rest = t.ElementsAfter().ToList()
                If rest.Count > 0 Then
                    rest.ForEach(Sub(e) e.Remove())
                    pieces.Add(NewRun(run, Nothing))
                    pieces.Last().Append(rest)
                End If
                t.Remove()
                Dim at As OpenXmlElement = run
                For Each piece In pieces
                    at = at.InsertAfterSelf(piece)
                Next
                If Not run.ChildElements.Any(Function(e) Not TypeOf e Is RunProperties) Then run.Remove()
            Next
            Return found
        End Function
    End Class

    Friend Module Highlighting
        ' A run with the properties of run and, unless s is Nothing, the text s.
        Function NewRun(run As Run, s As String) As Run
            Dim piece As New Run
            If run.RunProperties IsNot Nothing Then piece.AppendChild(run.RunProperties.CloneNode(True))
            If s IsNot Nothing Then piece.AppendChild(New Text(s) With {.Space = SpaceProcessingModeValues.Preserve})
            Return piece
        End Function

        Sub SetHighlight(run As Run, value As WdColorIndex)
            If run.RunProperties Is Nothing Then run.PrependChild(New RunProperties)
            run.RunProperties.Highlight = New Highlight With {.Val = HighlightColor(value)}
        End Sub

        ' Word's colour index as OOXML's highlight value.
        Function HighlightColor(value As WdColorIndex) As HighlightColorValues
            Select Case value
                Case WdColorIndex.wdYellow : Return HighlightColorValues.Yellow
                Case WdColorIndex.wdRed : Return HighlightColorValues.Red
                Case WdColorIndex.wdDarkRed : Return HighlightColorValues.DarkRed
                Case WdColorIndex.wdPink : Return HighlightColorValues.Magenta
                Case WdColorIndex.wdBlue : Return HighlightColorValues.Blue
                Case WdColorIndex.wdBrightGreen : Return HighlightColorValues.Green
                Case WdColorIndex.wdGreen : Return HighlightColorValues.DarkGreen
                Case WdColorIndex.wdTurquoise : Return HighlightColorValues.Cyan
                Case Else : Return HighlightColorValues.LightGray ' wdGray25
            End Select
        End Function
    End Module

End Namespace
