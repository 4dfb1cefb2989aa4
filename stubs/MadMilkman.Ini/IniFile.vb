' Stand-in for the MadMilkman.Ini library (NuGet does not serve it), written from the Game Manager's
' calls: it reads "[Name]" and "Key=Value" lines and writes them back in the same order.

''' <summary>
''' Options for an INI file; the Game Manager uses the defaults.
''' </summary>
Public Class IniOptions
End Class

''' <summary>
''' An INI file: its sections in file order, each with its keys.
''' </summary>
Public Class IniFile
    Public ReadOnly Property Sections As New IniSectionCollection(Me)

    Public Sub New()
        Me.New(New IniOptions())
    End Sub

    Public Sub New(options As IniOptions)
    End Sub

    ''' <summary>
    ''' Adds the file's sections to this one. Empty lines above a section header are kept with that
    ''' section; lines outside a section and lines with neither a header nor "=" are not kept.
    ''' </summary>
    Public Sub Load(path As String)
        Dim current As IniSection = Nothing
        Dim emptyLines As Integer = 0
        For Each line In IO.File.ReadAllLines(path)
            Dim text = line.Trim()
            If text = "" Then
                emptyLines += 1
            ElseIf text.StartsWith("[") AndAlso text.EndsWith("]") Then
                current = Sections.Add(text.Substring(1, text.Length - 2))
                current.TrailingComment.EmptyLinesBefore = emptyLines
                emptyLines = 0
            ElseIf current IsNot Nothing AndAlso line.Contains("=") Then
                Dim split = line.IndexOf("="c)
                current.Keys.Add(line.Substring(0, split).Trim(), line.Substring(split + 1))
                emptyLines = 0
            End If
        Next
    End Sub

    Public Sub Save(path As String)
        Using writer As New IO.StreamWriter(path, False)
            For Each section In Sections
                For i = 1 To section.TrailingComment.EmptyLinesBefore
                    writer.WriteLine()
                Next
                writer.WriteLine("[" & section.Name & "]")
                For Each key In section.Keys
                    writer.WriteLine(key.Name & "=" & key.Value)
                Next
            Next
        End Using
    End Sub
End Class

''' <summary>
''' A file's sections in order. Repeated names are kept as separate sections.
''' </summary>
Public Class IniSectionCollection
    Implements IEnumerable(Of IniSection)

    Private ReadOnly file As IniFile
    Private ReadOnly list As New List(Of IniSection)

    Friend Sub New(file As IniFile)
        Me.file = file
    End Sub

    ''' <summary>
    ''' The first section of that name, or Nothing.
    ''' </summary>
    Default Public ReadOnly Property Item(name As String) As IniSection
        Get
            Return list.Find(Function(s) s.Name = name)
        End Get
    End Property

    Default Public ReadOnly Property Item(index As Integer) As IniSection
        Get
            Return list(index)
        End Get
    End Property

    Public Function Add(name As String) As IniSection
        Return Add(New IniSection(file, name))
    End Function

    Public Function Add(section As IniSection) As IniSection
        list.Add(section)
        Return section
    End Function

    Public Function Remove(section As IniSection) As Boolean
        Return list.Remove(section)
    End Function

    Public Function GetEnumerator() As IEnumerator(Of IniSection) Implements IEnumerable(Of IniSection).GetEnumerator
        Return list.GetEnumerator()
    End Function

    Private Function GetEnumerator1() As IEnumerator Implements IEnumerable.GetEnumerator
        Return GetEnumerator()
    End Function
End Class

Public Class IniSection
    Public ReadOnly Property Name As String
    Public ReadOnly Property Keys As New IniKeyCollection()
    ''' <summary>
    ''' Its EmptyLinesBefore is the number of empty lines written above the section's header.
    ''' </summary>
    Public ReadOnly Property TrailingComment As New IniComment()

    Public Sub New(file As IniFile, name As String, ParamArray keys() As IniKey)
        Me.Name = name
        For Each key In keys
            Me.Keys.Add(key)
        Next
    End Sub
End Class

Public Class IniComment
    Public Property EmptyLinesBefore As Integer
End Class

Public Class IniKeyCollection
    Implements IEnumerable(Of IniKey)

    Private ReadOnly list As New List(Of IniKey)

    ''' <summary>
    ''' The first key of that name, or Nothing.
    ''' </summary>
    Default Public ReadOnly Property Item(name As String) As IniKey
        Get
            Return list.Find(Function(k) k.Name = name)
        End Get
    End Property

    Public Function Add(name As String, value As String) As IniKey
        Return Add(New IniKey(Nothing, name, value))
    End Function

    Friend Function Add(key As IniKey) As IniKey
        list.Add(key)
        Return key
    End Function

    Public Function GetEnumerator() As IEnumerator(Of IniKey) Implements IEnumerable(Of IniKey).GetEnumerator
        Return list.GetEnumerator()
    End Function

    Private Function GetEnumerator1() As IEnumerator Implements IEnumerable.GetEnumerator
        Return GetEnumerator()
    End Function
End Class

Public Class IniKey
    Public Property Name As String
    Public Property Value As String

    Public Sub New(file As IniFile, name As String, value As String)
        Me.Name = name
        Me.Value = value
    End Sub
End Class
