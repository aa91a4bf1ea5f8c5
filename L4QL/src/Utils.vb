Module Msec
    Private Declare Function GetTickCount Lib "kernel32" () As UInteger
    Public TmStart As Long

    Public Function gClock() As Long
        gClock = GetTickCount()
    End Function

    ''' <summary>
    ''' Returns the milliseconds elapsed since Mark1. If the clock now reads lower than Mark1, the
    ''' 32-bit tick count has wrapped since, so the count goes on across the wrap and is never negative.
    ''' </summary>
    Public Function TimeDiff(ByVal Mark1 As Long) As Long
        If Mark1 > gClock() Then
            TimeDiff = gClock() + 4294967296L - Mark1
        Else
            TimeDiff = gClock() - Mark1
        End If
    End Function

    ''' <summary>
    ''' Busy-waits while pumping messages so the UI stays responsive. Event handlers can run during
    ''' the wait. A delay of zero or less returns at once.
    ''' </summary>
    Public Sub msecDelay(ByVal delay As Long)
        Dim Mark1 As Long

        Mark1 = gClock()
        Do While TimeDiff(Mark1) < delay
            System.Windows.Forms.Application.DoEvents()
        Loop
    End Sub

    ''' <summary>
    ''' Formats milliseconds as hh:mm:ss.fff, e.g. 3723456 becomes 01:02:03.456. Hours above 99
    ''' print more digits.
    ''' </summary>
    Public Function BuildTimeStr(ByVal tVal As Long) As String
        Dim hr As Long
        Dim min As Long
        Dim sec As Long


        hr = Fix(tVal / (60 * 60 * 1000))
        If hr > 0 Then tVal = tVal - (hr * 3600000)
        min = Fix(tVal / (60 * 1000))
        If min > 0 Then tVal = tVal - (min * 60 * 1000)
        sec = Fix(tVal / 1000)
        If sec > 0 Then tVal = tVal - sec * 1000

        Do While tVal > 1000.0

            tVal = tVal - 1000.0
        Loop

        BuildTimeStr = Format(hr, "00:") & Format(min, "00:") & Format(sec, "00") & "." & Format(tVal, "000")
    End Function
End Module

Module Utils
    Public Structure LinkedRes
        Dim LinkVal As Integer
        Dim PanelIdx As Integer
        Dim ResName As String
        Dim ResRef As String
        Dim RefType As String
        Dim IsTool As Boolean
    End Structure
    Public SplashMsgType As Integer
    ''' <summary>
    ''' Puts the nth term (1-based) of Src in Dest and returns True, or returns False with Dest
    ''' empty. Runs of delimiters never make empty terms. For example, term 2 of a, "b c" d is b c.
    ''' </summary>
    Public Function Parse(ByVal Src As String, ByRef Dest As String, ByVal n As Integer, Optional ByVal DelimList As String = " ,", Optional ByVal UseBrace As Boolean = False) As Boolean
        Dim i As Integer
        Dim j As Integer
        Dim h As Integer
        Dim c As String
        Dim InTerm As Boolean
        Dim IsDelim As Boolean
        Dim TCount As Integer
        Dim IsInQuotes As Boolean
        Dim IsInBrace As Boolean

        Parse = False
        Dest = "" ' make sure we return an empty string on error
        If n < 1 Or Len(Src) < 1 Then Exit Function ' duh

        i = Len(Src)            ' length of the source string
        j = 1   ' start scan on first char (one based strings here)
        TCount = 0                ' no terms yet
        IsDelim = False
        InTerm = False            ' we are not in the term yet
        IsInQuotes = False
        IsInBrace = False

        ' Stop as soon as the nth term begins, leaving j one past its first char.
        Do While j <= i And TCount < n
            c = Mid(Src, j, 1)
            IsDelim = False

            ' Delimiters inside quotes or braces belong to the term.
            If Not (IsInQuotes) And Not (IsInBrace) Then ' only do this when we are not in quotes or braces
                For h = 1 To Len(DelimList)
                    If c = Mid(DelimList, h, 1) Then ' yes, it is a delim char
                        IsDelim = True
                        Exit For
                    End If
                Next
            End If
            If Not (IsDelim) Then ' are we not on a delim character?
                If Not (InTerm) Then
                    InTerm = True
                    TCount = TCount + 1
                    ' A brace or quote only opens a group as a term's first char.
                    If c = "{" And UseBrace Then
                        IsInBrace = True
                    ElseIf c = Chr(34) And Not (IsInBrace) Then
                        IsInQuotes = True
                    End If
                ElseIf c = "}" And UseBrace Then
                    InTerm = False
                    IsInBrace = False
                ElseIf c = Chr(34) Then
                    InTerm = False
                    IsInQuotes = False
                End If
            Else
                InTerm = False
            End If
            j = j + 1
        Loop
        If TCount = n Then ' did we find the nth item ?
            If j > 1 Then j = j - 1 ' yes, back up one char
            If IsInBrace Then
                ' Skip the opening brace. An unclosed group runs to the end of Src.
                j = j + 1
                Dest = ""
                For i = j To Len(Src)
                    c = Mid(Src, i, 1)
                    If c = "}" Then Exit For
                    Dest = Dest & c
                Next
            ElseIf IsInQuotes Then
                j = j + 1
                Dest = ""
                For i = j To Len(Src)
                    c = Mid(Src, i, 1)
                    If c = Chr(34) Then Exit For
                    Dest = Dest & c
                Next
            Else
                Dest = ""
                For i = j To Len(Src)
                    c = Mid(Src, i, 1)
                    IsDelim = False
                    For h = 1 To Len(DelimList)
                        If c = Mid(DelimList, h, 1) Then ' yes, it is a delim char
                            IsDelim = True
                            Exit For
                        End If
                    Next
                    If IsDelim Then Exit For
                    Dest = Dest & c
                Next
            End If

            Parse = True ' flag that we are returning characters
        Else
            Parse = False
        End If
    End Function

End Module
