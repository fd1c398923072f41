''' <summary>
''' Loads an INI-style text file into memory once and answers section/key lookups from that cached
''' text. Setting FilePath reads the file; ReadString stores the section, key and default in shared
''' fields and then reads Value. Value splits the text into lines and calls FindSection to bound the
''' section. Writing Value edits only the in-memory Content, adding the section or key when it is
''' missing.
''' </summary>
Public Class IniFile
    Dim fso, f, IniFilePath, Section, Key, DDefault As Object
    Dim Content As Object
    Sub New()
        DDefault = ""
        fso = CreateObject("Scripting.FileSystemObject")
    End Sub
    Public WriteOnly Property FilePath()
        Set(ByVal value)
            IniFilePath = value
            If fso.FileExists(IniFilePath) Then
                f = fso.OpenTextFile(IniFilePath, 1)
                ' ReadAll raises an error on an empty file.
                If f.AtEndOfStream Then Content = "" Else Content = f.ReadAll
                f.close()
                f = Nothing
            Else
                ' A missing file is treated as empty text.
                Content = ""
            End If
        End Set
    End Property
    Public ReadOnly Property ContentArray()
        Get
            ' Lines are split only on CRLF, so a file with bare LF endings becomes a single line.
            ContentArray = Split(Content, vbCrLf, -1, CompareMethod.Text)
        End Get
    End Property
    ''' <summary>
    ''' Callers pass StartLine -1 and EndLine -2 as "not found" sentinels. For lines
    ''' "[A]","x=1","","[B]", section A gives StartLine 0, and EndLine is first 2 and then 1 after
    ''' the blank line is dropped.
    ''' </summary>
    Private Sub FindSection(ByRef StartLine, ByRef EndLine)
        Dim a, i
        Dim l
        a = ContentArray
        For i = 0 To UBound(a)
            l = UCase(Trim(a(i)))
            ' Header matching ignores case and surrounding whitespace.
            If l = "[" & UCase(Section) & "]" Then
                StartLine = i
            Else
                If Left(l, 1) = "[" And Right(l, 1) = "]" Then
                    If StartLine >= 0 Then
                        EndLine = i - 1
                        If EndLine > 0 Then
                            If Trim(a(EndLine)) = "" Then EndLine = EndLine - 1
                        End If
                        Exit Sub
                    End If
                End If
            End If
        Next
        ' If the section is the last one in the file, it runs to the final line.
        If StartLine >= 0 And EndLine < 0 Then
            EndLine = UBound(a)
        End If
    End Sub
    Public Property Value()
        Get
            Dim a, l, EqualSign
            Dim i
            Dim StartLine, EndLine
            Dim p
            a = ContentArray
            StartLine = -1
            EndLine = -2
            FindSection(StartLine, EndLine)
            Value = DDefault
            For i = StartLine + 1 To EndLine
                l = Trim(a(i))
                If UCase(Left(l, Len(Key))) = UCase(Key) Then
                    ' The character after the key must be "=", a space or a tab, so key "ab" does
                    ' not match the line "abc=1".
                    EqualSign = Mid(l, Len(Key) + 1, 1)
                    If EqualSign = "=" Then
                        Value = Trim(Mid(l, Len(Key) + 2))
                        Exit For
                    ElseIf EqualSign = " " Or EqualSign = vbTab Then
                        ' For "Name = Bob" with key Name, this finds "=" at position 6 and yields
                        ' "Bob".
                        p = InStr(Len(Key), l, "=")
                        Value = Trim(Mid(l, p + 1))
                        Exit For
                    End If
                End If
            Next
        End Get
        Set(ByVal vNewValue)
            Dim a, l, KeyLine, EqualSign
            Dim i
            Dim StartLine, EndLine
            StartLine = -1
            EndLine = -2
            FindSection(StartLine, EndLine)
            If StartLine < 0 Then
                ' A missing section is appended at the end of the text with its key.
                Content = Content & vbCrLf & "[" & Section & "]" & vbCrLf & Key & "=" & vNewValue
            Else
                a = ContentArray
                KeyLine = -1
                For i = StartLine + 1 To EndLine
                    l = Trim(a(i))
                    If UCase(Left(l, Len(Key))) = UCase(Key) Then
                        EqualSign = Mid(l, Len(Key) + 1, 1)
                        If EqualSign = " " Or EqualSign = vbTab Or EqualSign = "=" Then
                            KeyLine = i
                            ' Every matching line in the section is rewritten, not only the first.
                            a(i) = Key & "=" & vNewValue
                        End If
                    End If
                Next
                If KeyLine = -1 Then
                    ReDim Preserve a(UBound(a) + 1)
                    ' Lines after EndLine are shifted down one place to open a slot for the new
                    ' key.
                    For i = UBound(a) To EndLine + 2 Step -1
                        a(i) = a(i - 1)
                    Next
                    a(EndLine + 1) = Key & "=" & vNewValue
                End If
                Content = ""
                For i = 0 To UBound(a)
                    Content = Content & a(i) & vbCrLf
                Next i
                ' This removes the trailing CRLF that the loop adds, so the line count stays the
                ' same.
                If Right(Content, 2) = vbCrLf Then Content = Left(Content, Len(Content) - 2)
            End If
        End Set
    End Property
    Public Function ReadString(ByVal sSection, ByVal sKey, ByVal sDefault)
        Section = sSection
        Key = sKey
        DDefault = sDefault
        ReadString = Value
    End Function
End Class
