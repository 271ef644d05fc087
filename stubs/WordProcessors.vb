' Stand-ins for Microsoft Word (ProgId Word.Application) and Ichitaro (ProgId JXW.Application).
' There is no COM off Windows, so CreateObject finds these classes by their ProgId attribute.
' They work on plain-text documents: a document is the lines of a UTF-8 text file joined with
' vbCrLf, and a bookmark such as 【問題】 or 【解答１】 is a line whose trimmed text equals the name.
' The program never saves; when it shows its result (Word: Visible = True or Activate; Ichitaro:
' Visible = True or TaroLibrary.JumpStart) the active document's text goes to a new file in
' $XAM_WP_OUT (default ~/Xam12PS-output), named <yyyyMMdd-HHmmss-fff>-<word|ichitaro>.txt.
Option Strict Off
Option Explicit On
Imports System.Globalization
Imports System.IO
Imports System.Runtime.InteropServices
Imports System.Text

Namespace Global.WordStandIn

    ''' <summary>One open document: its text, its selection (Word) or caret (Ichitaro), and an Ichitaro range.</summary>
    Friend Class WpDocument
        Public Text As String = ""
        Public SelStart As Integer
        Public SelEnd As Integer
        Public RangeFrom As Integer = -1
        Public RangeTo As Integer = -1
        Public Changes As Integer
        Public WrittenAt As Integer = -1

        Public Sub New(ByVal sPath As Object)
            If sPath IsNot Nothing Then
                Text = String.Join(vbCrLf, File.ReadAllLines(CStr(sPath).Replace("\", "/"), Encoding.UTF8))
            End If
        End Sub

        Public Sub MoveTo(ByVal iPos As Integer)
            SelStart = Math.Max(0, Math.Min(iPos, Text.Length))
            SelEnd = SelStart
        End Sub

        ''' <summary>Replaces the text from a to b with s and puts the caret after it.</summary>
        Public Sub Replace(ByVal a As Integer, ByVal b As Integer, ByVal s As String)
            Text = Text.Substring(0, a) & s & Text.Substring(b)
            Changes += 1
            MoveTo(a + s.Length)
        End Sub

        Public Function LineStartAt(ByVal iPos As Integer) As Integer
            If iPos <= 0 Then Return 0
            Return Text.LastIndexOf(ChrW(10), Math.Min(iPos, Text.Length) - 1) + 1
        End Function

        ''' <summary>End of the line's text, before its line break.</summary>
        Public Function LineEndAt(ByVal iPos As Integer) As Integer
            Dim i As Integer = Text.IndexOf(ChrW(10), iPos)
            If i < 0 Then Return Text.Length
            If i > 0 AndAlso Text(i - 1) = ChrW(13) Then Return i - 1
            Return i
        End Function

        ''' <summary>Start of the line after the one holding iPos, or -1 on the last line.</summary>
        Public Function NextLineStart(ByVal iPos As Integer) As Integer
            Dim i As Integer = Text.IndexOf(ChrW(10), iPos)
            If i < 0 Then Return -1
            Return i + 1
        End Function

        ''' <summary>Start of the marker line named sName; throws when there is none.</summary>
        Public Function FindMarker(ByVal sName As Object) As Integer
            Dim p As Integer = 0
            Do
                If Text.Substring(p, LineEndAt(p) - p).Trim() = CStr(sName) Then Return p
                p = NextLineStart(p)
            Loop While p >= 0
            Throw New COMException("Bookmark not found: " & CStr(sName))
        End Function
    End Class

    ''' <summary>What Word and Ichitaro share: the stack of documents, the clipboard and the output.</summary>
    Public MustInherit Class WpApplication
        Friend Docs As New List(Of WpDocument)
        Friend Clipboard As String = ""
        Friend Kind As String
        Private m_Visible As Boolean

        Public ReadOnly Property Documents As WpDocuments

        Protected Sub New(ByVal sKind As String)
            Kind = sKind
            Documents = New WpDocuments(Me)
        End Sub

        Friend ReadOnly Property Active() As WpDocument
            Get
                If Docs.Count = 0 Then Throw New COMException("No document is open.")
                Return Docs(Docs.Count - 1)
            End Get
        End Property

        ''' <summary>Closes the active document; the one opened before it becomes active again.</summary>
        Friend Sub CloseActive()
            If Docs.Count > 0 Then Docs.RemoveAt(Docs.Count - 1)
        End Sub

        ''' <summary>Writes the active document to a new output file, unless it is unchanged since the last write.</summary>
        Friend Sub Show()
            If Docs.Count = 0 Then Exit Sub
            Dim d As WpDocument = Active
            If d.WrittenAt = d.Changes Then Exit Sub
            Dim sDir As String = Environment.GetEnvironmentVariable("XAM_WP_OUT")
            If String.IsNullOrEmpty(sDir) Then
                sDir = Path.Combine(Environment.GetFolderPath(Environment.SpecialFolder.UserProfile), "Xam12PS-output")
            End If
            Directory.CreateDirectory(sDir)
            Dim sBase As String = Path.Combine(sDir, DateTime.Now.ToString("yyyyMMdd-HHmmss-fff", CultureInfo.InvariantCulture) & "-" & Kind)
            Dim sFile As String = sBase & ".txt"
            Dim bytes() As Byte = New UTF8Encoding(False).GetBytes(d.Text)
            Dim i As Integer = 2
            Do
                Try
                    Using fs As New FileStream(sFile, FileMode.CreateNew)
                        fs.Write(bytes, 0, bytes.Length)
                    End Using
                    Exit Do
                Catch ex As IOException When File.Exists(sFile)
                    sFile = sBase & "-" & i & ".txt"
                    i += 1
                End Try
            Loop
            d.WrittenAt = d.Changes
        End Sub

        Public Property Visible() As Object
            Get
                Return m_Visible
            End Get
            Set(ByVal value As Object)
                m_Visible = CBool(value)
                If m_Visible Then Show()
            End Set
        End Property

        Public Sub Activate()
            Show()
        End Sub

        Public Sub Quit(Optional ByVal SaveChanges As Object = Nothing)
            Docs.Clear()
            m_Visible = False
        End Sub
    End Class

    ''' <summary>Documents of either application. Add (new document from a template) is Word's.</summary>
    Public Class WpDocuments
        Private m_App As WpApplication

        Friend Sub New(ByVal oApp As WpApplication)
            m_App = oApp
        End Sub

        Public Sub Add(Optional ByVal Template As Object = Nothing)
            m_App.Docs.Add(New WpDocument(Template))
        End Sub

        ''' <summary>Opens a file as the active document. Word passes ReadOnly third; Ichitaro passes a mode eighth.</summary>
        Public Sub Open(Optional ByVal FileName As Object = Nothing, Optional ByVal Arg2 As Object = Nothing, _
                        Optional ByVal Arg3 As Object = Nothing, Optional ByVal Arg4 As Object = Nothing, _
                        Optional ByVal Arg5 As Object = Nothing, Optional ByVal Arg6 As Object = Nothing, _
                        Optional ByVal Arg7 As Object = Nothing, Optional ByVal Arg8 As Object = Nothing)
            m_App.Docs.Add(New WpDocument(FileName))
        End Sub
    End Class

    '==================================================================================================
    ' Word
    '==================================================================================================
    <ProgId("Word.Application")> _
    Public Class WordApplication
        Inherits WpApplication

        Public ReadOnly Property Selection As WordSelection
        Public ReadOnly Property ActiveWindow As WordWindow

        Public Sub New()
            MyBase.New("word")
            Selection = New WordSelection(Me)
            ActiveWindow = New WordWindow(Me)
        End Sub

        ''' <summary>Below 15, so the program leaves ActiveWindow.View alone.</summary>
        Public ReadOnly Property Version As Object = "14.0"
        Public ReadOnly Property Build As Object = "14.0.0.0"

        Public ReadOnly Property Application() As WordApplication
            Get
                Return Me
            End Get
        End Property
    End Class

    Public Class WordWindow
        Private m_App As WordApplication

        Friend Sub New(ByVal oApp As WordApplication)
            m_App = oApp
        End Sub

        ''' <summary>Closes the active document without saving.</summary>
        Public Sub Close()
            m_App.CloseActive()
        End Sub
    End Class

    ''' <summary>The selection of whichever document is active at the time of the call.</summary>
    Public Class WordSelection
        Private m_App As WordApplication
        Public ReadOnly Property Font As New WordFont

        Friend Sub New(ByVal oApp As WordApplication)
            m_App = oApp
        End Sub

        Private ReadOnly Property Doc() As WpDocument
            Get
                Return m_App.Active
            End Get
        End Property

        Public ReadOnly Property Start() As Integer
            Get
                Return Doc.SelStart
            End Get
        End Property

        Public ReadOnly Property [End]() As Integer
            Get
                Return Doc.SelEnd
            End Get
        End Property

        ''' <summary>
        ''' What -1 (bookmark) selects the marker line's text and throws when it is missing. What 3
        ''' (line) goes Count lines (default 1) forward, or back when Which is 3, to a line start;
        ''' forward from the last line it goes to the end of the document.
        ''' </summary>
        Public Sub [GoTo](Optional ByVal What As Object = Nothing, Optional ByVal Which As Object = Nothing, _
                          Optional ByVal Count As Object = Nothing, Optional ByVal Name As Object = Nothing)
            Dim d As WpDocument = Doc
            Dim p As Integer
            If CInt(What) = -1 Then
                p = d.FindMarker(Name)
                d.SelStart = p
                d.SelEnd = d.LineEndAt(p)
                Exit Sub
            End If
            Dim n As Integer = 1
            If Count IsNot Nothing Then n = CInt(Count)
            p = d.LineStartAt(d.SelStart)
            For i As Integer = 1 To n
                If CInt(Which) = 3 Then
                    p = d.LineStartAt(p - 1)
                ElseIf d.NextLineStart(p) < 0 Then
                    p = d.Text.Length
                Else
                    p = d.NextLineStart(p)
                End If
            Next
            d.MoveTo(p)
        End Sub

        Public Sub SetRange(Optional ByVal Start As Object = Nothing, Optional ByVal [End] As Object = Nothing)
            Dim d As WpDocument = Doc
            d.MoveTo(CInt(Start))
            d.SelEnd = Math.Max(d.SelStart, Math.Min(CInt([End]), d.Text.Length))
        End Sub

        Public Sub Copy()
            m_App.Clipboard = Doc.Text.Substring(Doc.SelStart, Doc.SelEnd - Doc.SelStart)
        End Sub

        Public Sub Paste()
            Doc.Replace(Doc.SelStart, Doc.SelEnd, m_App.Clipboard)
        End Sub

        ''' <summary>Unit 6 is the whole document; otherwise the line.</summary>
        Public Sub HomeKey(Optional ByVal Unit As Object = Nothing)
            Dim d As WpDocument = Doc
            If CInt(Unit) = 6 Then d.MoveTo(0) Else d.MoveTo(d.LineStartAt(d.SelStart))
        End Sub

        Public Sub EndKey(Optional ByVal Unit As Object = Nothing)
            Dim d As WpDocument = Doc
            If CInt(Unit) = 6 Then d.MoveTo(d.Text.Length) Else d.MoveTo(d.LineEndAt(d.SelEnd))
        End Sub

        ''' <summary>Direction 0 collapses to the end, anything else to the start.</summary>
        Public Sub Collapse(Optional ByVal Direction As Object = Nothing)
            Dim d As WpDocument = Doc
            If Direction IsNot Nothing AndAlso CInt(Direction) = 0 Then d.MoveTo(d.SelEnd) Else d.MoveTo(d.SelStart)
        End Sub

        ''' <summary>Inserts after the selection, which grows over the new text.</summary>
        Public Sub InsertAfter(Optional ByVal Text As Object = Nothing)
            Dim d As WpDocument = Doc
            Dim iStart As Integer = d.SelStart
            d.Replace(d.SelEnd, d.SelEnd, CStr(Text))
            d.SelStart = iStart
        End Sub

        Public Sub TypeParagraph()
            Doc.Replace(Doc.SelStart, Doc.SelEnd, vbCrLf)
        End Sub
    End Class

    ''' <summary>Font settings are kept but do not show in the plain-text output.</summary>
    Public Class WordFont
        Public Property Name As Object
        Public Property Bold As Object
        Public Property Size As Object

        Public Sub Reset()
            Name = Nothing
            Bold = Nothing
            Size = Nothing
        End Sub
    End Class

    '==================================================================================================
    ' Ichitaro
    '==================================================================================================
    <ProgId("JXW.Application")> _
    Public Class IchitaroApplication
        Inherits WpApplication

        Public ReadOnly Property TaroLibrary As TaroLibrary

        Public Sub New()
            MyBase.New("ichitaro")
            TaroLibrary = New TaroLibrary(Me)
        End Sub
    End Class

    ''' <summary>Acts on whichever document is current at the time of the call.</summary>
    Public Class TaroLibrary
        Private m_App As IchitaroApplication
        Public Property RangeMode As Object = 0

        Friend Sub New(ByVal oApp As IchitaroApplication)
            m_App = oApp
        End Sub

        Private ReadOnly Property Doc() As WpDocument
            Get
                Return m_App.Active
            End Get
        End Property

        ''' <summary>Puts the caret at the start of the marker line; throws when it is missing.</summary>
        Public Sub JumpBookmark(Optional ByVal Name As Object = Nothing)
            Doc.MoveTo(Doc.FindMarker(Name))
        End Sub

        ''' <summary>Moves to the document start; this is where a finished make-test is shown.</summary>
        Public Sub JumpStart()
            Doc.MoveTo(0)
            m_App.Show()
        End Sub

        Public Sub JumpEnd()
            Doc.MoveTo(Doc.Text.Length)
        End Sub

        Public Sub NextLine()
            Dim p As Integer = Doc.NextLineStart(Doc.SelEnd)
            If p >= 0 Then Doc.MoveTo(p)
        End Sub

        ''' <summary>Up one line, keeping the column where the line is long enough.</summary>
        Public Sub CursorUp()
            Dim d As WpDocument = Doc
            Dim iLine As Integer = d.LineStartAt(d.SelEnd)
            If iLine = 0 Then Exit Sub
            Dim iPrev As Integer = d.LineStartAt(iLine - 1)
            d.MoveTo(Math.Min(iPrev + d.SelEnd - iLine, d.LineEndAt(iPrev)))
        End Sub

        Public Sub StartOfLine(Optional ByVal Mode As Object = Nothing)
            Doc.MoveTo(Doc.LineStartAt(Doc.SelEnd))
        End Sub

        Public Sub RangeStart()
            Doc.RangeFrom = Doc.SelEnd
            Doc.RangeTo = -1
        End Sub

        Public Sub RangeEnd()
            Doc.RangeTo = Doc.SelEnd
        End Sub

        Public Sub CancelAllRange()
            Doc.RangeFrom = -1
            Doc.RangeTo = -1
        End Sub

        ''' <summary>Copies the range from RangeStart to RangeEnd (or the caret).</summary>
        Public Sub Clip()
            Dim d As WpDocument = Doc
            If d.RangeFrom < 0 Then
                m_App.Clipboard = ""
                Exit Sub
            End If
            Dim b As Integer = If(d.RangeTo < 0, d.SelEnd, d.RangeTo)
            Dim a As Integer = Math.Min(d.RangeFrom, b)
            m_App.Clipboard = d.Text.Substring(a, Math.Max(d.RangeFrom, b) - a)
        End Sub

        Public Sub Paste()
            Insert(m_App.Clipboard)
        End Sub

        ''' <summary>Closes the current document unsaved; the previous one becomes current.</summary>
        Public Sub Quit()
            m_App.CloseActive()
        End Sub

        Public Sub Insert(Optional ByVal Text As Object = Nothing, Optional ByVal Mode As Object = Nothing)
            Doc.Replace(Doc.SelEnd, Doc.SelEnd, CStr(Text))
        End Sub

        Public Sub InsertReturn()
            Insert(vbCrLf)
        End Sub

        ''' <summary>Deletes the character after the caret (a line break counts as one).</summary>
        Public Sub Delete()
            Dim d As WpDocument = Doc
            Dim p As Integer = d.SelEnd
            If p >= d.Text.Length Then Exit Sub
            Dim n As Integer = If(d.Text(p) = ChrW(13) AndAlso p + 1 < d.Text.Length AndAlso d.Text(p + 1) = ChrW(10), 2, 1)
            d.Replace(p, p + n, "")
        End Sub

        ''' <summary>Searches the whole document and puts the caret at the text; throws when it is missing.</summary>
        Public Sub JumpSearchString(Optional ByVal Text As Object = Nothing, Optional ByVal Mode As Object = Nothing, Optional ByVal Flag As Object = Nothing)
            Dim p As Integer = Doc.Text.IndexOf(CStr(Text), StringComparison.Ordinal)
            If p < 0 Then Throw New COMException("Text not found: " & CStr(Text))
            Doc.MoveTo(p)
        End Sub

        ' Formatting and error-mode calls change nothing in plain text.
        Public Sub InputFont(Optional ByVal Name As Object = Nothing)
        End Sub
        Public Sub InputSizePoint(Optional ByVal Size As Object = Nothing)
        End Sub
        Public Sub InputBold(Optional ByVal OnOff As Object = Nothing)
        End Sub
        Public Sub InputCharacter()
        End Sub
        Public Sub ErrorBreakMode(Optional ByVal Arg1 As Object = Nothing, Optional ByVal Arg2 As Object = Nothing, Optional ByVal Arg3 As Object = Nothing)
        End Sub
    End Class

End Namespace
