' Stand-in for the Windows "WScript.Shell" COM object, which Mono does not have. The VB runtime's
' CreateObject("WScript.Shell") finds this class by its ProgId. Only what Files Show calls is here:
' CreateShortcut and the shortcut's TargetPath, read from the .lnk file (Shell Link binary format).
<Runtime.InteropServices.ProgId("WScript.Shell")>
Public Class WshShell
    Public Function CreateShortcut(ByVal PathLink As String) As WshShortcut
        Return New WshShortcut(PathLink)
    End Function
End Class

Public Class WshShortcut
    Private ReadOnly ruta As String

    Public Sub New(ByVal PathLink As String)
        ruta = PathLink
    End Sub

    ''' <summary>
    ''' The LinkInfo's local base path followed by its common path suffix; without a LinkInfo, the
    ''' relative-path string. Empty when the file does not exist yet or names neither.
    ''' </summary>
    Public ReadOnly Property TargetPath As String
        Get
            If Not File.Exists(ruta) Then Return ""
            Dim datos As Byte() = File.ReadAllBytes(ruta)
            Dim banderas As Integer = BitConverter.ToInt32(datos, 20)
            Dim pos As Integer = BitConverter.ToInt32(datos, 0)
            If (banderas And &H1) <> 0 Then pos += 2 + BitConverter.ToUInt16(datos, pos)
            If (banderas And &H2) <> 0 Then
                Dim destino As String = ""
                If (BitConverter.ToInt32(datos, pos + 8) And &H1) <> 0 Then destino = Cadena(datos, pos + BitConverter.ToInt32(datos, pos + 16))
                Return destino & Cadena(datos, pos + BitConverter.ToInt32(datos, pos + 24))
            End If
            If (banderas And &H8) = 0 Then Return ""
            Dim unicode As Boolean = (banderas And &H80) <> 0
            ' The name string, when present, stands before the relative path.
            If (banderas And &H4) <> 0 Then pos += 2 + BitConverter.ToUInt16(datos, pos) * If(unicode, 2, 1)
            Dim largo As Integer = BitConverter.ToUInt16(datos, pos)
            If unicode Then Return Encoding.Unicode.GetString(datos, pos + 2, largo * 2)
            Return Encoding.Default.GetString(datos, pos + 2, largo)
        End Get
    End Property

    ' A null-terminated ANSI string that starts at inicio.
    Private Shared Function Cadena(ByVal datos As Byte(), ByVal inicio As Integer) As String
        Dim fin As Integer = Array.IndexOf(datos, CByte(0), inicio)
        Return Encoding.Default.GetString(datos, inicio, fin - inicio)
    End Function
End Class
