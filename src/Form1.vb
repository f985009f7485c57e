' Cleans a folder tree, usually a removable drive, of a shortcut-style infection and makes the
' files it hid visible again. Button1_Click acts as a small state machine keyed on Button1's
' caption. Before a scan it may kill wscript and cmd processes and, when CheckBox1 is ticked, run
' ComprobarVirus on the registry Run keys and Startup folders. RecorreDirErr then walks each
' chosen folder and passes every file to corrigeerror, which deletes matching infected files and
' clears the Hidden flag on the rest. The walk shares Cancelar, dirExaminadosErr, ArchivosAnaErr
' and the counter labels, and fin resets all of them after each run.
Imports System.IO
Imports Microsoft.Win32
Partial Public Class Form1
    Dim InterAnaErr As Boolean = False
    Private dirExaminadosErr As New List(Of String)
    Private archIgnorados As New List(Of String())
    Dim selecionar_carpeta As New FolderBrowserDialog
    Private archivos_encontrados As Integer = 0
    Private archivos_ocultos As Integer = 0
    ''' <summary>
    ''' Full path of every file handed to corrigeerror in the current run; its Count is what Label4
    ''' shows, and fin empties it.
    ''' </summary>
    Public ArchivosAnaErr As New List(Of String)
    Public Version As String = "1.0"
    Public iconoLv As Icon
    Public Rojo As Color = Color.Red
    Dim descripcion As New ToolTip()
    ''' <summary>
    ''' Checked at each RecorreDirErr entry and before each folder in Button1_Click. The error
    ''' dialog or fin sets it, and Button1_Click puts it back to False after each folder.
    ''' </summary>
    Public Cancelar As Boolean = False
    ''' <summary>
    ''' True from the first file processed until fin runs; while it is set, Form1_FormClosing
    ''' refuses to close the form.
    ''' </summary>
    Dim inicio As Boolean = False
    ''' <summary>
    ''' Counts deleted shortcuts; nothing in this form displays it.
    ''' </summary>
    Public metodo_propagacion As Integer = 0
    Dim texto As String
    ''' <summary>
    ''' Counts deleted desktop.ini, autorun.inf and updatea.vbs files; nothing in this form displays
    ''' it.
    ''' </summary>
    Dim esconder As Integer = 0
    ''' <summary>
    ''' Fallback delete, used when a plain delete fails. It clears the attributes, kills any process
    ''' whose main module is this file, and then deletes it. A process whose module cannot be read
    ''' is skipped, and any other failure is swallowed without notice.
    ''' </summary>
    Public Sub UnlockerDel(ByVal vArchivo As IO.FileInfo)
        Try
            vArchivo.Attributes = IO.FileAttributes.Normal
            For Each Proceso As Process In System.Diagnostics.Process.GetProcesses()
                Try
                    ' Both paths are lowercased so a difference in casing still matches.
                    If Proceso.MainModule.FileName.ToLower = vArchivo.FullName.ToLower Then
                        Proceso.Kill()
                        Proceso.Close()
                    End If
                Catch ex As Exception
                End Try
            Next
            My.Computer.FileSystem.DeleteFile(vArchivo.FullName)
        Catch Ex As Exception
        End Try
    End Sub
    ''' <summary>
    ''' Handles one file: the extension picks a check that may delete it. A file that still exists
    ''' afterwards has its Hidden flag cleared and is counted in Label9. When a delete throws, it
    ''' calls UnlockerDel, counts one error in LEContErr, and returns without unhiding.
    ''' </summary>
    Private Sub corrigeerror(ByVal vArchivo As FileInfo, ByVal IgnorarErr As Boolean)
        ' Pumps pending messages so the UI repaints and a Detener click can run during a long
        ' scan.
        Windows.Forms.Application.DoEvents()
        ' Button1_Click chooses its action from this caption, so the next click stops the run
        ' instead of starting one.
        Button1.Text = "Detener"
        inicio = True
        Dim wsh, ss As System.Object, s, c, uvbs As System.IO.StreamReader
        Select Case vArchivo.Extension.ToLower
            Case ".lnk"
                ' WScript.Shell's CreateShortcut, given an existing .lnk, loads it through late
                ' binding so TargetPath can be read.
                wsh = CreateObject("WScript.Shell")
                ss = wsh.CreateShortcut(vArchivo.FullName)
                ' InStr returns a 1-based position, or 0 when the text is absent. A target
                ' containing "cmd.exe" or "c start" marks the shortcut for deletion.
                If (InStr(ss.TargetPath, "cmd.exe") <> 0) Or (InStr(ss.TargetPath, "c start") <> 0) Then

                    Try
                        ' Attributes are reset first because a ReadOnly file cannot be deleted.
                        IO.File.SetAttributes(vArchivo.FullName, IO.FileAttributes.Normal)
                        IO.File.Delete(vArchivo.FullName)
                        metodo_propagacion = metodo_propagacion + 1
                    Catch ex As Exception
                        UnlockerDel(vArchivo)
                        LEContErr.Text = Val(LEContErr.Text) + 1
                        LEContErr.Refresh()
                        Exit Sub
                    End Try
                End If
            Case ".ini"
                Try
                    ' Only desktop.ini is checked; any other .ini file goes straight to the unhide
                    ' step.
                    If vArchivo.Name.ToLower = "desktop.ini" Then
                        s = New System.IO.StreamReader(vArchivo.FullName)
                        texto = s.ReadToEnd
                        s.Close()
                        ' The file is deleted only when its text contains "CLSID". texto is a
                        ' form-level field and is cleared after each check.
                        If InStr(texto, "CLSID") <> 0 Then
                            IO.File.SetAttributes(vArchivo.FullName, IO.FileAttributes.Normal)
                            IO.File.Delete(vArchivo.FullName)
                            esconder += 1
                        End If
                    End If
                    texto = Nothing
                Catch ex As Exception
                    UnlockerDel(vArchivo)
                    LEContErr.Text = Val(LEContErr.Text) + 1
                    LEContErr.Refresh()
                    Exit Sub
                End Try
            Case ".inf"
                If vArchivo.Name.ToLower = "autorun.inf" Then
                    Try
                        c = New System.IO.StreamReader(vArchivo.FullName)
                        texto = c.ReadToEnd
                        c.Close()
                        If InStr(texto, "CLSID") <> 0 Then
                            IO.File.SetAttributes(vArchivo.FullName, IO.FileAttributes.Normal)
                            IO.File.Delete(vArchivo.FullName)
                            esconder += 1

                        End If
                        texto = Nothing
                    Catch ex As Exception
                        UnlockerDel(vArchivo)
                        LEContErr.Text = Val(LEContErr.Text) + 1
                        LEContErr.Refresh()
                        Exit Sub
                    End Try
                End If
            Case ".vbs"
                If vArchivo.Name.ToLower = "updatea.vbs" Then
                    Try
                        uvbs = New System.IO.StreamReader(vArchivo.FullName)
                        texto = uvbs.ReadToEnd
                        uvbs.Close()
                        ' The file is deleted only when this exact marker text is present.
                        If Not InStr(texto, "On Error Resume Next : ekalkjsfa = ") = 0 Then
                            IO.File.SetAttributes(vArchivo.FullName, IO.FileAttributes.Normal)
                            IO.File.Delete(vArchivo.FullName)
                            esconder += 1
                        End If
                        texto = Nothing
                    Catch ex As Exception
                        UnlockerDel(vArchivo)
                        LEContErr.Text = Val(LEContErr.Text) + 1
                        LEContErr.Refresh()
                        Exit Sub
                    End Try
                End If
        End Select
        ' A file deleted above stops here, so it is neither unhidden nor counted.
        If Not IO.File.Exists(vArchivo.FullName) Then Exit Sub
        Try
            ' The And isolates the Hidden bit. For example, Hidden|System (6) And Hidden (2) gives
            ' Hidden. Setting Normal then clears ReadOnly, System and Archive as well.
            If (IO.File.GetAttributes(vArchivo.FullName) And IO.FileAttributes.Hidden) = IO.FileAttributes.Hidden Then
                IO.File.SetAttributes(vArchivo.FullName, IO.FileAttributes.Normal)
                ' Val turns the caption back into a number. Button1_Click later reads Label9 for
                ' its summary message.
                Label9.Text = Val(Label9.Text) + 1
                Label9.Refresh()
            End If
        Catch ex As Exception
            LEContErr.Text = Val(LEContErr.Text) + 1
            LEContErr.Refresh()
        End Try
    End Sub
    ''' <summary>
    ''' Depth-first walk. For a folder not yet seen, each semicolon-separated pattern in vFiltro
    ''' lists its top-level files, and each file goes to corrigeerror. Then, if SubCarpetas is set,
    ''' every subfolder is unhidden and walked in turn. A folder that was already visited skips the
    ''' file pass but is still descended.
    ''' </summary>
    Private Sub RecorreDirErr(ByVal di As DirectoryInfo, ByVal SubCarpetas As Boolean, ByVal IgnorarError As Boolean, Optional ByVal vFiltro As String = "*.*")
        Windows.Forms.Application.DoEvents()
        If Cancelar Then Exit Sub
        Try
            ' Paths are stored in lowercase, so the same folder reached twice with different
            ' casing is processed once. fin clears this list for the next run.
            If Me.dirExaminadosErr.Contains(di.FullName.ToLower) Then
            Else
                Me.dirExaminadosErr.Add(di.FullName.ToLower)
                Lb_info.Text = (di.FullName & "...")
                Lb_info.Refresh()
                For Each patron As String In vFiltro.Split(";".ToCharArray, StringSplitOptions.RemoveEmptyEntries)
                    ' Mid starts at character 4, past a prefix like "c:\". For
                    ' "c:\windows\system32", Mid gives "windows", so files are skipped in these
                    ' folders and in every folder below them.
                    If Mid(di.FullName.ToLower, 4, 7) = "windows" Or Mid(di.FullName.ToLower, 4, 8) = "recycler" Or Mid(di.FullName.ToLower, 4, 12) = "$recycle.bin" Then
                    Else
                        ' GetFiles can throw, for example on access denied. The outer Catch then
                        ' ends this folder, including its subfolders.
                        Dim fichs() As FileInfo = di.GetFiles(patron.Trim, SearchOption.TopDirectoryOnly)
                        If fichs.Length = 0 Then
                            Continue For
                        End If
                        For Each fich As FileInfo In fichs
                            ArchivosAnaErr.Add(fich.FullName)
                            Label4.Text = ArchivosAnaErr.Count
                            Label4.Refresh()
                            Lb_info.Text = fich.FullName & "..."
                            Lb_info.Refresh()
                            corrigeerror(fich, IgnorarError)
                        Next
                    End If
                Next
            End If
            If SubCarpetas Then
                ' Never descends into these folders; the Windows folder is still descended, though
                ' its files are skipped above.
                If (di.Name.ToLower = "system volume information") Or (Mid(di.FullName.ToLower, 4, 8) = "recycler") Or (Mid(di.FullName.ToLower, 4, 12) = "$recycle.bin") Then Exit Sub
                For Each subdir As IO.DirectoryInfo In di.GetDirectories()
                    Try
                        ' Setting Normal on the folder removes the Hidden and System flags the
                        ' virus puts on directories. If this fails, the error is counted and this
                        ' folder is skipped.
                        subdir.Attributes = IO.FileAttributes.Normal
                        ' The + operator converts the caption to a number, so Label6 counts the
                        ' folders whose attributes were reset.
                        Label6.Text += 1
                        Label6.Refresh()
                    Catch ex As Exception
                        LEContErr.Text += 1
                        Continue For
                    End Try
                    Lb_info.Text = subdir.FullName & "..."
                    Lb_info.Refresh()
                    ' True is passed so every deeper level keeps descending.
                    RecorreDirErr(subdir, True, IgnorarError, vFiltro)
                Next
            End If
        Catch ex As Exception
            ' With errors ignored, the failing folder is left silently. Otherwise the user is
            ' asked, and No cancels the run.
            If IgnorarError Then Exit Sub
            ' Setting Cancelar makes each pending recursive call return at its entry check, which
            ' unwinds the whole walk.
            If (MessageBox.Show("Error: " & ex.Message & vbNewLine & "¿Quieres continuar?" & vbNewLine & "(pulsa NO para cancelar)", "Buscar en directorios", MessageBoxButtons.YesNo, MessageBoxIcon.Exclamation) = Windows.Forms.DialogResult.No) Then Cancelar = True
        End Try
    End Sub
    ''' <summary>
    ''' Reports whether the current Windows user is in the built-in Administrators role.
    ''' </summary>
    Public Function EsAdministrador() As Boolean
        My.User.InitializeWithWindowsUser()
        Return My.User.IsInRole(ApplicationServices.BuiltInRole.Administrator)
    End Function
    Private Sub Form1_FormClosing(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosingEventArgs) Handles MyBase.FormClosing
        If inicio Then
            e.Cancel = True 'anula el evento
            MsgBox("Es necesario cancelar la Operacion para Poder Cerrar", MsgBoxStyle.Exclamation)
        End If
    End Sub
    ''' <summary>
    ''' Each ready removable drive overwrites SelectedPath, so the last one found becomes the
    ''' default in the folder dialog.
    ''' </summary>
    Private Sub Form1_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        descripcion.SetToolTip(chkConSubDir, "Selecione esta Casilla si desea incluir los subdirectorios " & vbCr & "del directorio selecionado ")
        descripcion.SetToolTip(chkIgnorarErrores, "Selecione esta Casilla  si desea ignorar los " & vbCr & "errores que se produzcan ")
        descripcion.SetToolTip(ProgressBar1, "Indica el Proceso")
        descripcion.SetToolTip(Button3, "Abre la Pagina Oficial del Software")
        Me.ProgressBar1.BackColor = Color.AliceBlue
        selecionar_carpeta.SelectedPath = ""
        For Each unid As DriveInfo In DriveInfo.GetDrives()
            If unid.IsReady AndAlso unid.DriveType = IO.DriveType.Removable Then selecionar_carpeta.SelectedPath = unid.Name
        Next
    End Sub

    ''' <summary>
    ''' Kills every process with this name, from the last to the first. The first Kill that throws
    ''' ends the loop, and the remaining processes are left running.
    ''' </summary>
    Private Sub cerrarProceso(ByVal proceso As String)
        Dim p() As System.Diagnostics.Process
        p = System.Diagnostics.Process.GetProcessesByName(proceso)

        If p.Length > 0 Then
            Dim i As Integer
            Try
                i = p.Length - 1
                While i >= 0
                    p(i).Kill()
                    i -= 1
                End While
            Catch ex As Exception
                Exit Sub
            End Try
        End If
    End Sub
    ''' <summary>
    ''' The result is decided by the first process returned. With none, no value is returned, and
    ''' the caller's comparison with True comes out False.
    ''' </summary>
    Public Function comprobar_proceso(proceso As String)
        Dim procs As System.Diagnostics.Process() = System.Diagnostics.Process.GetProcessesByName(proceso)
        For Each proc As System.Diagnostics.Process In procs
            If proc.ProcessName = proceso Then
                Return True
            Else
                Return False
            End If
        Next
    End Function
    ''' <summary>
    ''' Looks in the HKLM, HKU .DEFAULT and HKCU Run keys for a value named updatea.vbs and deletes
    ''' the file that value points to. It then deletes updatea.vbs from the all-users and the
    ''' per-user Startup folders. Each failure is counted in LEContErr and its message is shown.
    ''' </summary>
    Public Sub ComprobarVirus()
        Dim KeyVirusLocal, KeyVirusUsers, KeyVirusUser, KeyStartLocal, KeyStartUser As RegistryKey
        Dim i, ii, iii As Integer
        Dim NombreValor As String
        ' HKEY_LOCAL_MACHINE
        KeyVirusLocal = Registry.LocalMachine.OpenSubKey("SOFTWARE\Microsoft\Windows\CurrentVersion\Run")
        Dim NombresLocal As String() = KeyVirusLocal.GetValueNames
        For i = 0 To NombresLocal.Length - 1
            NombreValor = NombresLocal(i)
            If NombreValor.ToLower = "updatea.vbs" Then
                Try
                    IO.File.Delete(Replace(KeyVirusLocal.GetValue(NombreValor).ToString, """", ""))
                Catch err As Exception
                    LEContErr.Text += 1
                    LEContErr.Refresh()
                    MessageBox.Show(err.Message)
                End Try
            End If
        Next
        KeyVirusLocal.Close()
        ' HKEY_USERS
        KeyVirusUsers = Registry.Users.OpenSubKey(".DEFAULT\Software\Microsoft\Windows\CurrentVersion\Run")
        ' OpenSubKey returns Nothing for a missing key. The null-conditional call then gives an
        ' empty name list, so the loop does not run.
        Dim NombresUsers As String() = If(KeyVirusUsers?.GetValueNames, New String() {})
        For ii = 0 To NombresUsers.Length - 1
            NombreValor = NombresUsers(ii)
            If NombreValor.ToLower = "updatea.vbs" Then
                Try
                    IO.File.Delete(Replace(KeyVirusUsers.GetValue(NombreValor).ToString, """", ""))
                Catch err As Exception
                    LEContErr.Text += 1
                    LEContErr.Refresh()
                    MessageBox.Show(err.Message)
                End Try
            End If
        Next
        KeyVirusUsers?.Close()
        ' HKEY_CURRENT_USER
        KeyVirusUser = Registry.CurrentUser.OpenSubKey("Software\Microsoft\Windows\CurrentVersion\Run")
        Dim NombresUser As String() = KeyVirusUser.GetValueNames
        For iii = 0 To NombresUser.Length - 1
            NombreValor = NombresUser(iii)
            If NombreValor.ToLower = "updatea.vbs" Then
                Try
                    IO.File.Delete(Replace(KeyVirusUser.GetValue(NombreValor).ToString, """", ""))
                Catch err As Exception
                    LEContErr.Text += 1
                    LEContErr.Refresh()
                    MessageBox.Show(err.Message)
                End Try
            End If
        Next
        KeyVirusUser.Close()
        ' Inicio Menu Para Todos los Usuarios
        KeyStartLocal = Registry.LocalMachine.OpenSubKey("SOFTWARE\Microsoft\Windows\CurrentVersion\Explorer\Shell Folders")
        ' The "Common Startup" value under Shell Folders holds the all-users Startup folder path.
        Dim directorio As New DirectoryInfo(KeyStartLocal.GetValue("Common Startup").ToString)
        For Each file As FileInfo In directorio.GetFiles
            If file.Name.ToLower = "updatea.vbs" Then
                Try
                    MessageBox.Show(file.FullName)
                    IO.File.Delete(file.FullName)
                Catch ex As Exception
                    LEContErr.Text += 1
                    LEContErr.Refresh()
                    MessageBox.Show(ex.Message)
                End Try
            End If
        Next
        KeyStartLocal.Close()
        ' Inicio Menu Para Tu Cuenta de Usuario
        KeyStartUser = Registry.CurrentUser.OpenSubKey("Software\Microsoft\Windows\CurrentVersion\Explorer\Shell Folders")
        ' The "Startup" value holds the current user's Startup folder path.
        Dim directorio1 As New DirectoryInfo(KeyStartUser.GetValue("Startup").ToString)
        For Each file1 As FileInfo In directorio1.GetFiles
            If file1.Name.ToLower = "updatea.vbs" Then
                Try
                    MessageBox.Show(file1.FullName)
                    IO.File.Delete(file1.FullName)
                Catch ex As Exception
                    LEContErr.Text += 1
                    LEContErr.Refresh()
                    MessageBox.Show(ex.Message)
                End Try
            End If
        Next
        KeyStartUser.Close()
    End Sub
    ''' <summary>
    ''' The caption picks the step. "Selecionar Directorio" asks for a folder, "Desocultar Archivos"
    ''' runs the cleanup, and "Detener" (set by corrigeerror once files flow) asks to stop.
    ''' </summary>
    Private Sub Button1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button1.Click
        Select Case Button1.Text
            Case "Selecionar Directorio"
                If selecionar_carpeta.ShowDialog = DialogResult.OK Then
                    Me.Text = "Recuperar archivos de """ & selecionar_carpeta.SelectedPath & """"
                    Button1.Text = "Desocultar Archivos"
                    descripcion.SetToolTip(Button1, "Haga Clic aqui para Desocultar los archivos del directorio """ & selecionar_carpeta.SelectedPath & """")
                End If
            Case "Desocultar Archivos"
                ' Running wscript or cmd processes are killed before scanning. Refusing closes the
                ' whole application.
                If comprobar_proceso("wscript") = True Or comprobar_proceso("cmd") = True Then
                    Dim respuesta As MsgBoxResult = MsgBox("Se Requiere Finalizar Algunos Procesos para Una Limpieza Exitosa ", MsgBoxStyle.Critical + MsgBoxStyle.OkCancel + MsgBoxStyle.Question, Nothing)
                    If respuesta = vbOK Then
                        cerrarProceso("wscript")
                        cerrarProceso("cmd")
                    Else
                        MsgBox("Ha decidido no Finalizar Algunos Procesos , la Aplicacion se Cerrara")
                        Windows.Forms.Application.Exit()
                        Exit Sub
                    End If
                End If
                ' The registry and Startup folder cleanup runs only when CheckBox1 is ticked.
                If Me.CheckBox1.Checked Then
                    ComprobarVirus()
                End If
                Label1.Text = "Recuperando Archivos del directorio """ & selecionar_carpeta.SelectedPath & """"
                ' Several folders can be given separated by semicolons, and each one is scanned in
                ' turn.
                For Each rutai As String In selecionar_carpeta.SelectedPath.Split(";".ToCharArray, StringSplitOptions.RemoveEmptyEntries)
                    If Cancelar Then Exit For
                    Try
                        If String.IsNullOrEmpty(rutai.Trim) Then Continue For
                        Dim di As New DirectoryInfo(rutai.Trim)
                        ' When the path names a file with only the Archive attribute, its parent
                        ' folder is scanned instead. For example, "E:\docs\a.txt" becomes
                        ' "E:\docs".
                        If Not di.Exists AndAlso (di.Attributes = FileAttributes.Archive) Then
                            di = New DirectoryInfo(System.IO.Path.GetDirectoryName(di.FullName))
                        End If
                        If di.Exists Then
                            Me.ProgressBar1.Style = ProgressBarStyle.Marquee
                            Me.ProgressBar1.MarqueeAnimationSpeed = 8
                            ' "*.*" matches every file, so every file gets the extension checks
                            ' and the unhide step.
                            RecorreDirErr(di, chkConSubDir.Checked, chkIgnorarErrores.Checked, "*.*")
                            Me.ProgressBar1.Style = ProgressBarStyle.Continuous
                            ' The caption is compared as a number, so "0" picks the "found"
                            ' wording and anything larger picks "recovered".
                            If Label9.Text > 0 Then
                                MsgBox("Se recupero " & Label9.Text & " archivos oculto(s)", MsgBoxStyle.Information)
                            Else
                                MsgBox("Se encontro " & Label9.Text & " archivos oculto(s)", MsgBoxStyle.Information)
                            End If
                            ' fin clears the counters and sets Cancelar after each folder. The
                            ' next line clears Cancelar again so the next folder in the list still
                            ' runs.
                            fin()
                            Cancelar = False
                        End If
                    Catch ex As Exception
                        ' Yes ends the whole click; No moves on to the next folder.
                        If MessageBox.Show("Error: " & ex.Message & vbNewLine & "Desea Cancelar La Operacion", "Buscar ficheros", MessageBoxButtons.YesNo, MessageBoxIcon.Exclamation) = DialogResult.Yes Then
                            Exit Sub
                        End If

                    End Try
                Next
            Case "Detener"
                Button1.Enabled = True
                Dim respuesta As MsgBoxResult = MsgBox("Esta Seguro de que desea detener la operacion ", MsgBoxStyle.YesNo)
                If respuesta = MsgBoxResult.Yes Then
                    ' fin sets Cancelar, and RecorreDirErr sees it at its next entry, which
                    ' unwinds the running scan.
                    fin()
                End If
        End Select
    End Sub
    ''' <summary>
    ''' Ends a run: it zeroes every counter label, clears the visited-folder and file lists so a new
    ''' run starts fresh, and returns Button1 to folder selection. It also sets Cancelar, which is
    ''' what stops a scan in progress.
    ''' </summary>
    Public Sub fin()
        inicio = False
        Cancelar = True
        InterAnaErr = True
        dirExaminadosErr.Clear()
        ArchivosAnaErr.Clear()
        Lb_info.Text = Nothing
        Label4.Text = 0
        Label9.Text = 0
        Label6.Text = 0
        LEContErr.Text = 0
        LEContEsp.Text = 0
        Button1.Text = "Selecionar Directorio"
        Me.Refresh()
        ' Lets the reset labels repaint and any queued clicks be processed before control returns.
        Windows.Forms.Application.DoEvents()
    End Sub
    Private Sub Button2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button2.Click
        ayuda.ShowDialog()
    End Sub
    Private Sub Button3_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button3.Click
        ' Mono on Linux no longer hands a web address to the browser by itself; xdg-open does.
        If Environment.OSVersion.Platform = PlatformID.Unix Then
            System.Diagnostics.Process.Start("xdg-open", "http://software.example/p/des.html")
        Else
            System.Diagnostics.Process.Start("http://software.example/p/des.html")
        End If
    End Sub
End Class
