' Plain stand-in for a running Solid Edge, not Solid Edge itself: its open documents are the
' lines of the text file named by the environment variable SOLIDEDGE_SESSION, one full path a line.
Imports System.Collections
Imports System.Collections.Generic
Imports System.IO

Namespace SolidEdgeFramework

    Public Class Application
        Private ReadOnly sessionFile As String

        Public Sub New(ByVal sessionFile As String)
            Me.sessionFile = sessionFile
        End Sub

        Public ReadOnly Property Documents() As Documents
            Get
                Return New Documents(sessionFile)
            End Get
        End Property
    End Class

    Public Class Documents
        Implements IEnumerable

        Private ReadOnly sessionFile As String

        Public Sub New(ByVal sessionFile As String)
            Me.sessionFile = sessionFile
        End Sub

        ' The session file is read at each call, so documents opened or closed meanwhile show.
        Private Function OpenNames() As List(Of String)
            Dim names As New List(Of String)
            For Each line As String In File.ReadAllLines(sessionFile)
                If line.Trim() <> String.Empty Then names.Add(line)
            Next
            Return names
        End Function

        Public ReadOnly Property Count() As Integer
            Get
                Return OpenNames().Count
            End Get
        End Property

        Public Function GetEnumerator() As IEnumerator Implements IEnumerable.GetEnumerator
            Dim docs As New List(Of SolidEdgeDocument)
            For Each name As String In OpenNames()
                docs.Add(New SolidEdgeDocument(name))
            Next
            Return docs.GetEnumerator()
        End Function

        ''' <summary>
        ''' Open returns nothing in this stub, unlike Solid Edge, whose Documents.Open returns the
        ''' opened document; here it only appends the path, as given, to the session file unless a
        ''' listed path already matches it ignoring case.
        ''' </summary>
        Public Sub Open(ByVal Filename As String)
            If Not File.Exists(Filename) Then Throw New FileNotFoundException("File not found", Filename)
            Dim wanted As String = Path.GetFullPath(Filename)
            For Each name As String In OpenNames()
                If String.Equals(Path.GetFullPath(name), wanted, StringComparison.OrdinalIgnoreCase) Then Exit Sub
            Next
            File.AppendAllText(sessionFile, Filename & Environment.NewLine)
        End Sub
    End Class

    Public Class SolidEdgeDocument
        Private ReadOnly name As String

        Public Sub New(ByVal fullName As String)
            name = fullName
        End Sub

        Public ReadOnly Property FullName() As String
            Get
                Return name
            End Get
        End Property
    End Class

End Namespace
