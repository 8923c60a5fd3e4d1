' Selects or reads the word at a character position in a RichTextBox by sending EM_FINDWORDBREAK
' to the control's window. SelectWord finds the word start, asks for the start of the next word,
' then scans back over trailing delimiters to size the selection. GetWord runs SelectWord and then
' restores the caller's selection, so only the returned text changes hands.
Imports System.Runtime.InteropServices
Imports System.Windows.Forms

Public Module RichTextBoxExtensions
    <DllImport("user32.dll", CharSet:=CharSet.Auto, SetLastError:=True)>
    Private Function SendMessage(hWnd As IntPtr, Msg As Integer, wParam As IntPtr, lParam As IntPtr) As IntPtr
    End Function

    Private Const WM_User = &H400
    ''' <summary>
    ''' The rich edit message whose wParam picks a WordBreakOptions operation and whose lParam is
    ''' the character index.
    ''' </summary>
    Private Const EM_FINDWORDBREAK = WM_User + 76

    <Flags()>
    Enum ClassificationFlags
        WBF_CLASS = &HF
        WBF_ISWHITE = 16
        WBF_BREAKLINE = 32
        WBF_BREAKAFTER = 64
    End Enum

    ''' <summary>
    ''' Members count up from 0 in this order because each value is sent as the wParam code of
    ''' EM_FINDWORDBREAK.
    ''' </summary>
    Enum WordBreakOptions
        WB_LEFT = 0
        WB_RIGHT
        WB_ISDELIMITER
        WB_CLASSIFY
        WB_MOVEWORDLEFT
        WB_MOVEWORDRIGHT
        WB_LEFTBREAK
        WB_RIGHTBREAK
    End Enum

    Public Function GetWord(rtb As RichTextBox) As String
        Return GetWord(rtb, rtb.SelectionStart)
    End Function

    Public Function GetWord(rtb As RichTextBox, position As Integer) As String
        ' Saved because SelectWord moves the selection, which is put back after the text is read.
        Dim selectionStart As Integer = rtb.SelectionStart
        Dim selectionLength As Integer = rtb.SelectionLength
        Dim txt As String
        SelectWord(rtb, position)
        txt = rtb.SelectedText
        rtb.SelectionStart = selectionStart
        rtb.SelectionLength = selectionLength
        Return txt
    End Function

    Public Sub SelectWord(rtb As RichTextBox)
        SelectWord(rtb, rtb.SelectionStart)
    End Sub

    Public Sub SelectWord(rtb As RichTextBox, Position As Integer)
        Dim MinSelect As Integer
        Dim MaxSelect As Integer
        Dim startPos As Integer

        ' Position must lie within 0 to Text.Length; at Text.Length (the caret at the end) the word
        ' before it is selected.
        If Position < rtb.TextLength AndAlso (IsDelimiter(rtb, Position) OrElse Char.IsPunctuation(rtb.Text.Chars(Position))) Then
            ' A punctuation character starts its own selection at Position instead of moving left
            ' to a word start.
            If Char.IsPunctuation(rtb.Text.Chars(Position)) Then
                startPos = Position
            Else
                startPos = FindWordBreak(rtb, WordBreakOptions.WB_MOVEWORDLEFT, Position)
            End If
            'the start of the punctuation cluster 

        ElseIf Position > 0 Then
            ' A delimiter just before Position means Position is already a word start.
            If IsDelimiter(rtb, Position - 1) Then
                startPos = Position
            Else
                startPos = FindWordBreak(rtb, WordBreakOptions.WB_MOVEWORDLEFT, Position)
            End If
        Else
            startPos = 0
        End If

        MaxSelect = FindWordBreak(rtb, WordBreakOptions.WB_MOVEWORDRIGHT, startPos)
        'first character in next word ' Search backward until we find a nondelimiter: 
        For i = MaxSelect - 1 To startPos + 1 Step -1

            If Not IsDelimiter(rtb, i) Then
                MinSelect = i
                Exit For
            End If
        Next

        ' MinSelect stays 0 when the loop finds no nondelimiter, so it is clamped to give a length
        ' of 1.
        If MinSelect < startPos Then
            MinSelect = startPos ' One-character word

        End If
        rtb.SelectionStart = startPos
        rtb.SelectionLength = MinSelect - startPos + 1
    End Sub

    Private Function FindWordBreak(rtb As RichTextBox, [option] As WordBreakOptions, position As Integer) As Integer
        Return SendMessage(rtb.Handle, EM_FINDWORDBREAK, New IntPtr(CInt([option])), New IntPtr(position)).ToInt32()
    End Function

    Private Function IsDelimiter(rtb As RichTextBox, position As Integer) As Boolean
        Return SendMessage(rtb.Handle, EM_FINDWORDBREAK, New IntPtr(WordBreakOptions.WB_ISDELIMITER), New IntPtr(position)).ToInt32() <> 0
    End Function
End Module
