Imports System.Reflection
Imports System.Text
Imports Microsoft.Win32

<Assembly: CollectionBehavior(DisableTestParallelization:=True)>

''' <summary>
''' xUnit builds a new instance for each test, so every test gets its own Form1 and empty temp
''' folder. Tests run one at a time because they share the registry, PATH and the process list.
''' </summary>
Public Class Form1Tests
    Implements IDisposable
    ''' <summary>
    ''' A random name under the temp folder, so instances never share files.
    ''' </summary>
    Private ReadOnly carpeta As String = Path.Combine(Path.GetTempPath(), Path.GetRandomFileName())
    Private ReadOnly f As New Form1

    Public Sub New()
        Directory.CreateDirectory(carpeta)
        ' Shown so that Load runs. PerformClick in Pulsar does nothing on a hidden form.
        f.Show()
    End Sub

    Public Sub Dispose() Implements IDisposable.Dispose
        f.Dispose()
        ' rm -rf also removes the folders with non-UTF-8 byte names made in
        ' Una_subcarpeta_que_falla_no_salta_las_demas. The wait lets the folder go before the next
        ' test starts.
        Process.Start("rm", "-rf " & carpeta).WaitForExit()
    End Sub

    ''' <summary>
    ''' Looks only at the form's top-level controls by Name. A name that is missing or nested in a
    ''' container gives Nothing.
    ''' </summary>
    Private Function Control(nombre As String) As Control
        Return f.Controls(nombre)
    End Function

    Private Sub Pulsar(boton As String)
        CType(Control(boton), Button).PerformClick()
    End Sub

    Private Function Campo(nombre As String) As FieldInfo
        ' Reaches Form1's private instance fields by name. It returns Nothing when the name is
        ' missing.
        Return GetType(Form1).GetField(nombre, BindingFlags.NonPublic Or BindingFlags.Instance)
    End Function

    ' A file below the test's folder, with its folders.
    Private Function Archivo(nombre As String, Optional texto As String = "") As String
        Dim ruta As String = Path.Combine(carpeta, nombre)
        ' Parent folders are made first, so names like "sub/desktop.ini" work.
        Directory.CreateDirectory(Path.GetDirectoryName(ruta))
        ' Overwrites any existing file, which the second run in
        ' Recupera_la_carpeta_y_sus_subcarpetas relies on.
        File.WriteAllText(ruta, texto)
        Return ruta
    End Function

    ' A copy of sleep named nombre, running.
    Private Function Ejecutar(nombre As String) As Process
        Dim ruta As String = Path.Combine(carpeta, nombre)
        ' A copy of sleep, so the running process carries the name nombre that Form1 looks for.
        File.Copy("/bin/sleep", ruta)
        Process.Start("chmod", "+x " & ruta).WaitForExit()
        ' Sixty seconds keeps it running well past the five-second waits that check it was ended.
        Return Process.Start(ruta, "60")
    End Function

    ' A Shell Link (.lnk) file that points at destino, in its LinkInfo's local base path or,
    ' without LinkInfo, in its relative path.
    Private Sub Atajo(nombre As String, destino As String, conLinkInfo As Boolean)
        Using w As New BinaryWriter(File.Create(Path.Combine(carpeta, nombre)))
            ' Header: an Int32 76 (header size), a 16-byte zero class id, then the flags Int32 at
            ' offset 20 where TargetPath reads them. Another 52 zero bytes bring the header to 76
            ' bytes. &H2 marks a LinkInfo and &H8 a relative path; there is no IDList, so data
            ' starts at 76.
            w.Write(&H4C) : w.Write(New Byte(15) {}) : w.Write(If(conLinkInfo, &H2, &H8)) : w.Write(New Byte(51) {})
            If conLinkInfo Then
                ' LinkInfo as seven Int32s: size, header size 28, flag 1 for a local base path,
                ' volume offset, base path offset 28, network offset, and suffix offset. For
                ' "C:\docs\carta.doc" (17 chars) the size is 47 and the suffix offset 46. The
                ' suffix is the empty string ended by the second NUL, so TargetPath returns
                ' destino unchanged.
                w.Write(30 + destino.Length) : w.Write(28) : w.Write(1) : w.Write(0) : w.Write(28) : w.Write(0) : w.Write(29 + destino.Length)
                w.Write(Encoding.ASCII.GetBytes(destino & vbNullChar & vbNullChar))
            Else
                ' An Int16 character count, then ANSI bytes with no NUL. The Unicode flag is not
                ' set, so TargetPath reads one byte per character.
                w.Write(CShort(destino.Length)) : w.Write(Encoding.ASCII.GetBytes(destino))
            End If
        End Using
    End Sub

    ' "Selecionar Directorio", the folder dialog answered OK on ruta.
    Private Sub Elegir(ruta As String)
        ' The path is set before the dialog opens. Dialogos answers it OK, so the form reads this
        ' path.
        CType(Campo("selecionar_carpeta").GetValue(f), FolderBrowserDialog).SelectedPath = ruta
        ' The dialog opens inside PerformClick, and the timer ticks in its modal loop. Using stops
        ' the timer once the click returns.
        Using New Dialogos()
            Pulsar("Button1")
        End Using
    End Sub

    ' "Desocultar Archivos"; gives the counters (found, hidden, folders, errors) as the final message shows.
    Private Function Desocultar(d As Dialogos) As String
        Dim contadores As String = Nothing
        ' Runs while the message is still up. "Se Requiere Finalizar..." also starts with "Se ",
        ' but each match overwrites, so the last such message wins. It stays Nothing if none
        ' appears.
        d.AlVer = Sub(texto) If texto.StartsWith("Se ") Then contadores = Control("Label4").Text & " " & Control("Label9").Text & " " & Control("Label6").Text & " " & Control("LEContErr").Text
        Pulsar("Button1")
        Return contadores
    End Function

    <Fact>
    Public Sub Arranca_con_sus_imagenes_e_indicaciones()
        Dim descripcion As ToolTip = Campo("descripcion").GetValue(f)
        Assert.Equal("Files Show", f.Text)
        Assert.NotNull(f.Icon)
        Assert.NotNull(f.BackgroundImage)
        Assert.NotNull(Control("PictureBox1").BackgroundImage)
        Assert.NotNull(Control("Button3").BackgroundImage)
        Assert.Contains("subdirectorios", descripcion.GetToolTip(Control("chkConSubDir")))
        Assert.Equal("Abre la Pagina Oficial del Software", descripcion.GetToolTip(Control("Button3")))
    End Sub

    <Fact>
    Public Sub Elegir_la_carpeta_prepara_la_recuperacion()
        Elegir(carpeta)
        Assert.Equal("Recuperar archivos de """ & carpeta & """", f.Text)
        Assert.Equal("Desocultar Archivos", Control("Button1").Text)
    End Sub

    <Fact>
    Public Sub Termina_los_scripts_del_virus()
        ' A process named wscript is running when the walk starts. The first message asks to end
        ' it, and OK lets the form end it.
        Dim script As Process = Ejecutar("wscript")
        Elegir(carpeta)
        Using d As New Dialogos()
            Desocultar(d)
            Assert.StartsWith("Se Requiere Finalizar Algunos Procesos", d.Vistos(0))
        End Using
        Assert.True(script.WaitForExit(5000))
    End Sub

    <Fact>
    Public Sub Sin_terminar_los_scripts_no_recorre_la_carpeta()
        Dim script As Process = Ejecutar("wscript")
        Dim virus As String = Archivo("desktop.ini", "CLSID")
        Elegir(carpeta)
        ' Cancel answers the prompt to end processes. The desktop.ini containing CLSID surviving
        ' shows the walk never ran.
        Using New Dialogos(DialogResult.Cancel)
            Pulsar("Button1")
        End Using
        ' The sleep copy is not ended by the form here, so the test ends it.
        script.Kill()
        Assert.True(File.Exists(virus))
    End Sub

    <Fact>
    Public Sub Borra_el_virus_del_PC()
        Dim enRun As String = Archivo("script.vbs")
        ' The current user's Startup folder, read from the Shell Folders key.
        Dim inicio As String = Registry.CurrentUser.OpenSubKey("Software\Microsoft\Windows\CurrentVersion\Explorer\Shell Folders").GetValue("Startup")
        Dim enInicio As String = Path.Combine(inicio, "updatea.vbs")
        File.WriteAllText(enInicio, "")
        Dim run As RegistryKey = Registry.CurrentUser.OpenSubKey("Software\Microsoft\Windows\CurrentVersion\Run", True)
        ' Removed without error if missing, and recreated empty in Finally.
        Registry.Users.DeleteSubKeyTree(".DEFAULT\Software\Microsoft\Windows\CurrentVersion\Run", False)
        ' A quoted path, as the Run value the form should follow to the script.
        run.SetValue("updatea.vbs", """" & enRun & """")
        Try
            Using New Dialogos()
                f.ComprobarVirus()
            End Using
            Assert.False(File.Exists(enRun))
            Assert.False(File.Exists(enInicio))
        Finally
            run.DeleteValue("updatea.vbs")
            run.Close()
            File.Delete(enInicio)
            Registry.Users.CreateSubKey(".DEFAULT\Software\Microsoft\Windows\CurrentVersion\Run").Close()
        End Try
    End Sub

    <Fact>
    Public Sub Recupera_la_carpeta_y_sus_subcarpetas()
        Atajo("virus.lnk", "..\Windows\System32\cmd.exe", False)
        Atajo("carta.lnk", "C:\docs\carta.doc", True)
        Dim borrados() As String = {Path.Combine(carpeta, "virus.lnk"), Archivo("desktop.ini", "[.ShellClassInfo]" & vbCrLf & "CLSID={645FF040}"),
            Archivo("autorun.inf", "[autorun]" & vbCrLf & "CLSID={645FF040}"), Archivo("updatea.vbs", "On Error Resume Next : ekalkjsfa = 1")}
        Dim quedan() As String = {Path.Combine(carpeta, "carta.lnk"), Archivo("sub/desktop.ini", "[.ShellClassInfo]"), Archivo(".oculto.doc"),
            Archivo("sub/.foto.jpg"), Archivo("otra/plano.txt")}
        Elegir(carpeta)
        Using d As New Dialogos()
            ' Nine files in all. Two are hidden, the dot-prefixed .oculto.doc and sub/.foto.jpg.
            ' There are two folders, sub and otra, and no errors.
            Assert.Equal("9 2 2 0", Desocultar(d))
            Assert.Equal("Se recupero 2 archivos oculto(s)", d.Vistos.Last())
        End Using
        ' Removed: the link to cmd.exe by relative path, the desktop.ini and autorun.inf holding
        ' CLSID, and updatea.vbs.
        Assert.All(borrados, Sub(ruta) Assert.False(File.Exists(ruta), ruta))
        ' Kept: the link whose LinkInfo names a .doc, the sub/desktop.ini without CLSID, and plain
        ' or hidden files.
        Assert.All(quedan, Sub(ruta) Assert.True(File.Exists(ruta), ruta))
        ' After a walk, Button1 goes back to choosing a folder.
        Assert.Equal("Selecionar Directorio", Control("Button1").Text)
        ' A second run on the same folder walks it again.
        Dim otraVez As String = Archivo("desktop.ini", "CLSID")
        Elegir(carpeta)
        Using New Dialogos()
            Pulsar("Button1")
        End Using
        Assert.False(File.Exists(otraVez))
    End Sub

    <Fact>
    Public Sub Una_subcarpeta_que_falla_no_salta_las_demas()
        Archivo("buena/.foto.jpg")
        ' bash $'...' quoting makes two folders whose names hold invalid UTF-8 bytes. The expected
        ' "1 1 1 2" counts each failing folder as an error, yet buena is still walked.
        Process.Start("bash", "-c ""cd " & carpeta & " && mkdir $'mal\xff' $'mal\xfe'""").WaitForExit()
        Elegir(carpeta)
        Using d As New Dialogos()
            Assert.Equal("1 1 1 2", Desocultar(d))
        End Using
    End Sub

    <Fact>
    Public Sub Sin_subdirectorios_solo_recorre_la_carpeta()
        Dim enSub As String = Archivo("sub/desktop.ini", "CLSID")
        Archivo(".oculto.doc")
        ' Unchecked, only the top folder is walked. "1 1 0 0" counts .oculto.doc alone, and
        ' sub/desktop.ini stays.
        CType(Control("chkConSubDir"), CheckBox).Checked = False
        Elegir(carpeta)
        Using d As New Dialogos()
            Assert.Equal("1 1 0 0", Desocultar(d))
        End Using
        Assert.True(File.Exists(enSub))
    End Sub

    <Fact>
    Public Sub Borra_a_la_fuerza_el_archivo_que_se_ejecuta()
        Dim programa As Process = Ejecutar("virus.exe")
        ' The file belongs to a running process. Success means the process ended and the file is
        ' gone.
        f.UnlockerDel(New FileInfo(Path.Combine(carpeta, "virus.exe")))
        Assert.True(programa.WaitForExit(5000))
        Assert.False(File.Exists(Path.Combine(carpeta, "virus.exe")))
    End Sub

    <Fact>
    Public Sub Una_carpeta_que_falla_pregunta_solo_sin_ignorar_errores_y_No_cancela()
        Dim recorrer As MethodInfo = GetType(Form1).GetMethod("RecorreDirErr", BindingFlags.NonPublic Or BindingFlags.Instance)
        Dim falta As New DirectoryInfo(Path.Combine(carpeta, "no existe"))
        Using d As New Dialogos(DialogResult.No)
            ' Arguments are the folder, two flags and the pattern. With the third argument True,
            ' the missing folder raises no dialog.
            recorrer.Invoke(f, {falta, True, True, "*.*"})
            Assert.Empty(d.Vistos)
            ' With the third argument False, a dialog starting "Error: " appears. Answering No
            ' sets Cancelar.
            recorrer.Invoke(f, {falta, True, False, "*.*"})
            Assert.StartsWith("Error: ", d.Vistos.Single())
        End Using
        Assert.True(f.Cancelar)
    End Sub

    <Fact>
    Public Sub Detener_para_el_recorrido_y_la_ventana_no_se_cierra()
        Archivo("primero.txt")
        Dim sinTocar() As String = {Archivo("a/desktop.ini", "CLSID"), Archivo("b/desktop.ini", "CLSID"), Archivo("c/desktop.ini", "CLSID")}
        Dim detenido As Boolean = False
        ' Fires when the folder counter first changes, mid-walk. detenido makes it act once.
        AddHandler Control("Label6").TextChanged,
            Sub()
                If detenido Then Return
                detenido = True
                ' Closing mid-walk shows the first message (answered OK), and the form stays open.
                f.Close()
                ' Button1 during the walk asks to stop (answered Yes). The a, b and c folders are
                ' then left untouched.
                Pulsar("Button1")
            End Sub
        Elegir(carpeta)
        Using d As New Dialogos(DialogResult.OK, DialogResult.Yes)
            Desocultar(d)
            Assert.Equal({"Es necesario cancelar la Operacion para Poder Cerrar", "Esta Seguro de que desea detener la operacion ",
                          "Se encontro 0 archivos oculto(s)"}, d.Vistos)
        End Using
        Assert.False(f.IsDisposed)
        Assert.All(sinTocar, Sub(ruta) Assert.True(File.Exists(ruta), ruta))
    End Sub

    <Fact>
    Public Sub La_ayuda_muestra_su_texto()
        Using d As New Dialogos()
            Pulsar("Button2")
            ' The help form is modal, so Dialogos records its caption and controls' texts.
            Assert.StartsWith("Ayuda:", d.Vistos.Single())
            Assert.Contains("Desocultar Archivos", d.Vistos(0))
        End Using
    End Sub

    <Fact>
    Public Sub Abre_la_pagina_oficial()
        Dim abierta As String = Path.Combine(carpeta, "abierta")
        Dim ruta As String = Environment.GetEnvironmentVariable("PATH")
        ' A script named xdg-open, placed first on PATH, records its first argument in abierta.
        Archivo("xdg-open", "#!/bin/sh" & vbLf & "echo ""$1"" > '" & abierta & "'" & vbLf)
        Process.Start("chmod", "+x " & Path.Combine(carpeta, "xdg-open")).WaitForExit()
        Environment.SetEnvironmentVariable("PATH", carpeta & ":" & ruta)
        Try
            Pulsar("Button3")
        Finally
            ' PATH is restored even if the click throws.
            Environment.SetEnvironmentVariable("PATH", ruta)
        End Try
        ' The opener runs apart from the test, so this polls up to 50 × 100 ms, about five
        ' seconds.
        For i As Integer = 1 To 50
            If File.Exists(abierta) Then Exit For
            Threading.Thread.Sleep(100)
        Next
        Assert.Equal("http://software.example/p/des.html", File.ReadAllText(abierta).Trim())
    End Sub

    <Fact>
    Public Sub Dice_si_el_usuario_es_administrador()
        ' Expected true exactly when the tests run as root.
        Assert.Equal(Environment.UserName = "root", f.EsAdministrador())
    End Sub
End Class
