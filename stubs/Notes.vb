' Stand-in for Lotus Notes' OLE automation (COM ProgId "Notes.NotesSession"), a host program that
' can't be had here: only the members that Form1 calls. There is no server; the mail database is a
' folder, and each *.txt file in it, in name order, is one document: "Item: value" header lines
' (Subject, From, PostedDate), a blank line, then the Body.

<System.Runtime.InteropServices.ProgId("Notes.NotesSession")> _
Public Class NotesSession

    ''' <summary>
    ''' Server is unused. DbFile is the folder, relative to the current directory.
    ''' </summary>
    Public Function GetDatabase(ByVal Server As String, ByVal DbFile As String) As NotesDatabase
        Return New NotesDatabase(FileSystemObject.LocalPath(DbFile))
    End Function
End Class

''' <summary>
''' Stand-in for NotesDatabase: a folder of mails.
''' </summary>
Public Class NotesDatabase
    Private ReadOnly folder As String

    Friend Sub New(ByVal folder As String)
        Me.folder = folder
    End Sub

    Public ReadOnly Property AllDocuments() As NotesDocumentCollection
        Get
            Dim files As String() = System.IO.Directory.GetFiles(Me.folder, "*.txt")
            System.Array.Sort(files, System.StringComparer.Ordinal)
            Dim docs As New System.Collections.Generic.List(Of NotesDocument)
            For Each file As String In files
                docs.Add(New NotesDocument(System.IO.File.ReadAllLines(file)))
            Next
            Return New NotesDocumentCollection(docs)
        End Get
    End Property
End Class

''' <summary>
''' Stand-in for NotesDocumentCollection.
''' </summary>
Public Class NotesDocumentCollection
    Private ReadOnly docs As System.Collections.Generic.List(Of NotesDocument)

    Friend Sub New(ByVal docs As System.Collections.Generic.List(Of NotesDocument))
        Me.docs = docs
    End Sub

    Public Function GetFirstDocument() As NotesDocument
        Return Me.GetNextDocument(Nothing)
    End Function

    ''' <summary>
    ''' Nothing after the last document.
    ''' </summary>
    Public Function GetNextDocument(ByVal Document As NotesDocument) As NotesDocument
        Dim i As Integer = Me.docs.IndexOf(Document) + 1
        If i >= Me.docs.Count Then Return Nothing
        Return Me.docs(i)
    End Function
End Class

''' <summary>
''' Stand-in for NotesDocument: one mail file.
''' </summary>
Public Class NotesDocument
    Private ReadOnly items As New System.Collections.Generic.Dictionary(Of String, Object)(System.StringComparer.OrdinalIgnoreCase)

    Friend Sub New(ByVal lines As String())
        Dim i As Integer = 0
        Do While i < lines.Length AndAlso lines(i).Trim() <> ""
            Dim p As Integer = lines(i).IndexOf(":"c)
            If p > 0 Then Me.items(lines(i).Substring(0, p).Trim()) = lines(i).Substring(p + 1).Trim()
            i += 1
        Loop
        Me.items("Body") = String.Join(vbCrLf, lines, System.Math.Min(i + 1, lines.Length), System.Math.Max(lines.Length - i - 1, 0))
        If Me.items.ContainsKey("PostedDate") Then
            Me.items("PostedDate") = Date.Parse(Me.items("PostedDate"), System.Globalization.CultureInfo.InvariantCulture)
        End If
    End Sub

    ''' <summary>
    ''' Like Notes, the value comes as an array; an absent item gives one empty string.
    ''' </summary>
    Public Function GetItemValue(ByVal ItemName As String) As Object()
        Dim value As Object = Nothing
        If Not Me.items.TryGetValue(ItemName, value) Then value = ""
        Return New Object() {value}
    End Function
End Class
