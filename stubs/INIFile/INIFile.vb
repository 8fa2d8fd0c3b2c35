' Stand-in for the outside INIFile library (INIFile.INIFile / Section / Key), not to be had here:
' reads and writes plain INI files ([Section] lines and Key=Value lines; ; and # start comments).

''' <summary>One Name=Value line.</summary>
Public Class Key
    Public Sub New(ByVal name As String, ByVal value As String)
        Me.Name = name
        Me.Value = value
    End Sub
    Public Property Name As String
    Public Property Value As String
End Class

''' <summary>A [Name] section and its keys, in file order.</summary>
Public Class Section
    Public Sub New(ByVal name As String)
        Me.Name = name
    End Sub
    Public Property Name As String
    Public ReadOnly Property Keys As New List(Of Key)
End Class

Public Class INIFile
    Public ReadOnly Property Sections As New List(Of Section)

    ''' <summary>Replaces the sections with those of the file. Key and section names match without case.</summary>
    Public Sub LoadFile(ByVal path As String)
        Sections.Clear()
        Dim current As Section = Nothing
        For Each raw In IO.File.ReadAllLines(path)
            Dim line = raw.Trim()
            If line = "" OrElse line.StartsWith(";") OrElse line.StartsWith("#") Then Continue For
            If line.StartsWith("[") AndAlso line.EndsWith("]") Then
                current = New Section(line.Substring(1, line.Length - 2).Trim())
                Sections.Add(current)
            ElseIf current IsNot Nothing Then
                Dim eq = line.IndexOf("="c)
                If eq < 0 Then
                    current.Keys.Add(New Key(line, ""))
                Else
                    current.Keys.Add(New Key(line.Substring(0, eq).Trim(), line.Substring(eq + 1)))
                End If
            End If
        Next
    End Sub

    Public Sub SaveFile(ByVal path As String)
        Using w As New IO.StreamWriter(path, False)
            For Each s In Sections
                w.WriteLine("[" & s.Name & "]")
                For Each k In s.Keys
                    w.WriteLine(k.Name & "=" & k.Value)
                Next
                w.WriteLine()
            Next
        End Using
    End Sub

    Public Function FindSection(ByVal sectionName As String) As Section
        Return Sections.FirstOrDefault(Function(s) String.Equals(s.Name, sectionName, StringComparison.OrdinalIgnoreCase))
    End Function

    Public Function FindKey(ByVal sectionName As String, ByVal keyName As String) As Key
        Dim s = FindSection(sectionName)
        If s Is Nothing Then Return Nothing
        Return s.Keys.FirstOrDefault(Function(k) String.Equals(k.Name, keyName, StringComparison.OrdinalIgnoreCase))
    End Function

    ''' <summary>Sets the key's value, adding the section and the key when missing.</summary>
    Public Sub SetValue(ByVal sectionName As String, ByVal keyName As String, ByVal value As String)
        Dim s = FindSection(sectionName)
        If s Is Nothing Then
            s = New Section(sectionName)
            Sections.Add(s)
        End If
        Dim k = FindKey(sectionName, keyName)
        If k Is Nothing Then s.Keys.Add(New Key(keyName, value)) Else k.Value = value
    End Sub
End Class
