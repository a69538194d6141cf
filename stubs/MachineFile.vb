' Stand-in for the Windows machine itself: the machine file named by SYSTEMCHECK_MACHINE, read
' again at each query. A line [ClassName] opens one instance of that class, Property=Value lines
' fill it.
Imports System.Globalization
Imports System.IO
Imports System.Text.RegularExpressions

Namespace WindowsHost
Public Class MachineFile

    Public Class Section
        Public ClassName As String
        Public Values As New Dictionary(Of String, String)(StringComparer.OrdinalIgnoreCase)
        Friend LineOf As New Dictionary(Of String, Integer)(StringComparer.OrdinalIgnoreCase)
        Friend FirstLine As Integer
        Friend LastLine As Integer
    End Class

    Private ReadOnly path As String = Environment.GetEnvironmentVariable("SYSTEMCHECK_MACHINE")
    Private ReadOnly lines As List(Of String)
    Private ReadOnly sections As New List(Of Section)

    Public Sub New()
        If String.IsNullOrEmpty(path) Then
            Throw New InvalidOperationException("SYSTEMCHECK_MACHINE names no machine file")
        End If
        lines = New List(Of String)(File.ReadAllLines(path))
        Dim current As Section = Nothing
        For i As Integer = 0 To lines.Count - 1
            Dim line As String = lines(i).Trim()
            If line.StartsWith("[") AndAlso line.EndsWith("]") Then
                current = New Section With {.ClassName = line.Substring(1, line.Length - 2), .FirstLine = i, .LastLine = i}
                sections.Add(current)
            ElseIf current IsNot Nothing AndAlso line.Contains("=") Then
                Dim name As String = line.Substring(0, line.IndexOf("=")).Trim()
                current.Values(name) = line.Substring(line.IndexOf("=") + 1).Trim()
                current.LineOf(name) = i
                current.LastLine = i
            End If
        Next
    End Sub

    ''' <summary>
    ''' Class names match whatever their case, as in WMI.
    ''' </summary>
    Public Function Instances(className As String) As List(Of Section)
        Return sections.FindAll(Function(s) String.Equals(s.ClassName, className, StringComparison.OrdinalIgnoreCase))
    End Function

    Public Function Find(className As String, keyName As String, keyValue As String) As Section
        Return Instances(className).Find(Function(s) s.Values.ContainsKey(keyName) AndAlso String.Equals(s.Values(keyName), keyValue, StringComparison.OrdinalIgnoreCase))
    End Function

    Public Sub SetValue(instance As Section, name As String, value As String)
        instance.Values(name) = value
        If instance.LineOf.ContainsKey(name) Then
            lines(instance.LineOf(name)) = name & "=" & value
        Else
            lines.Insert(instance.LastLine + 1, name & "=" & value)
        End If
        File.WriteAllLines(path, lines)
    End Sub

    ''' <summary>
    ''' Drops every instance of the class and writes one with these values at the end of the file.
    ''' </summary>
    Public Sub ReplaceInstances(className As String, values As Dictionary(Of String, String))
        For Each old As Section In Enumerable.Reverse(Instances(className))
            lines.RemoveRange(old.FirstLine, old.LastLine - old.FirstLine + 1)
        Next
        lines.Add("[" & className & "]")
        For Each pair As KeyValuePair(Of String, String) In values
            lines.Add(pair.Key & "=" & pair.Value)
        Next
        File.WriteAllLines(path, lines)
    End Sub

    ''' <summary>
    ''' Values come back typed as WMI types them: True/False as Boolean, whole numbers as Integer or
    ''' Long, decimals as Double, {a,b} as a String array, anything else as String.
    ''' </summary>
    Public Shared Function Typed(value As String) As Object
        Dim flag As Boolean
        If Boolean.TryParse(value, flag) Then Return flag
        If Regex.IsMatch(value, "^-?\d+$") Then
            Dim whole As Long = Long.Parse(value, CultureInfo.InvariantCulture)
            If whole >= Integer.MinValue AndAlso whole <= Integer.MaxValue Then Return CInt(whole)
            Return whole
        End If
        If Regex.IsMatch(value, "^-?\d+\.\d+$") Then Return Double.Parse(value, CultureInfo.InvariantCulture)
        If value.StartsWith("{") AndAlso value.EndsWith("}") Then
            Return Array.ConvertAll(value.Substring(1, value.Length - 2).Split(","c), Function(part) part.Trim())
        End If
        Return value
    End Function

End Class
End Namespace
