Imports System.IO

''' <summary>
''' Reads and writes INI files ("[section]" lines, each followed by its "key=value" lines), as
''' fMain does for the list cache and the downloaded transponder file. Section and key names
''' match without regard to case.
''' </summary>
Public Class cIniArray

    Private Function LeerLineas(ByVal sRutaINI As String) As List(Of String)
        If File.Exists(sRutaINI) Then Return New List(Of String)(File.ReadAllLines(sRutaINI))
        Return New List(Of String)
    End Function

    ' Line number of "[sSeccion]", or -1 when the section is missing.
    Private Function BuscarSeccion(ByVal Lineas As List(Of String), ByVal sSeccion As String) As Integer
        For i As Integer = 0 To Lineas.Count - 1
            If String.Compare(Lineas(i).Trim, "[" & sSeccion & "]", True) = 0 Then Return i
        Next
        Return -1
    End Function

    ' Line number of sClave within the section that starts at iSeccion, or -1.
    Private Function BuscarClave(ByVal Lineas As List(Of String), ByVal iSeccion As Integer, ByVal sClave As String) As Integer
        For i As Integer = iSeccion + 1 To Lineas.Count - 1
            Dim Linea As String = Lineas(i).Trim
            If Linea.StartsWith("[") Then Exit For
            Dim p As Integer = Linea.IndexOf("="c)
            If p > 0 AndAlso String.Compare(Linea.Substring(0, p).Trim, sClave, True) = 0 Then Return i
        Next
        Return -1
    End Function

    ''' <summary>
    ''' The value of sClave in section sSeccion, or sDefecto when the file, section or key is missing.
    ''' </summary>
    Public Function IniGet(ByVal sRutaINI As String, ByVal sSeccion As String, ByVal sClave As String, Optional ByVal sDefecto As String = "") As String
        Dim Lineas As List(Of String) = LeerLineas(sRutaINI)
        Dim iSeccion As Integer = BuscarSeccion(Lineas, sSeccion)
        If iSeccion < 0 Then Return sDefecto
        Dim iClave As Integer = BuscarClave(Lineas, iSeccion, sClave)
        If iClave < 0 Then Return sDefecto
        Dim Linea As String = Lineas(iClave)
        Return Linea.Substring(Linea.IndexOf("="c) + 1).Trim
    End Function

    ''' <summary>
    ''' Sets sClave=sValor in section sSeccion, replacing the key's line or adding the key at the
    ''' end of its section, and the section at the end of the file; the file is made if missing.
    ''' </summary>
    Public Sub IniWrite(ByVal sRutaINI As String, ByVal sSeccion As String, ByVal sClave As String, ByVal sValor As String)
        Dim Lineas As List(Of String) = LeerLineas(sRutaINI)
        Dim iSeccion As Integer = BuscarSeccion(Lineas, sSeccion)
        If iSeccion < 0 Then
            Lineas.Add("[" & sSeccion & "]")
            Lineas.Add(sClave & "=" & sValor)
        Else
            Dim iClave As Integer = BuscarClave(Lineas, iSeccion, sClave)
            If iClave >= 0 Then
                Lineas(iClave) = sClave & "=" & sValor
            Else
                Dim iFin As Integer = iSeccion + 1
                For i As Integer = iSeccion + 1 To Lineas.Count - 1
                    If Lineas(i).Trim.StartsWith("[") Then Exit For
                    If Lineas(i).Trim <> "" Then iFin = i + 1
                Next
                Lineas.Insert(iFin, sClave & "=" & sValor)
            End If
        End If
        File.WriteAllLines(sRutaINI, Lineas.ToArray)
    End Sub

End Class
