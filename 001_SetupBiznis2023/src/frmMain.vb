' Runs a setup wizard form that shows a license text, collects company details and installs the
' program. Button1 steps through Panel2, Panel1 and Panel3 by checking which one is visible. On
' the last page it validates the TabPage1 fields and then, in the same click, creates folders,
' sets folder ACLs, copies files from subfolders of the current directory, writes the company data
' into several INI files and copies those into the install folder. The company values pass through
' variables assigned from the controls just before the INI writes, and the writes must come before
' the INI folder is copied. Timer2 finishes by optionally starting the installed program and
' exiting.
Imports System.IO
Imports System.Security
Imports System.Security.Principal
Imports System.Security.AccessControl

Public Class frmMain

    Private Sub frmMain_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        ' CurDir() is the process's current directory, so the setup must be started from the
        ' folder holding the license file and the dlls, izvrsni, inifile and data folders. A
        ' missing license file makes LoadFile throw.
        RichTextBox1.LoadFile(CurDir() & "\Licencni ugovor za krajnjeg korisnika.rtf")

        ' Panel2 is pinned here, and Panel1 later takes its Top and Left, so each wizard page
        ' appears in the same spot.
        Panel2.Top = 11
        Panel2.Left = 12
        CheckBox1.Left = 12
    End Sub

    Private Sub Button2_Click(sender As Object, e As EventArgs) Handles Button2.Click
        Application.Exit()
    End Sub

    ''' <summary>
    ''' Advances the wizard one page per click, and on the last page validates input and performs
    ''' the whole install. Nothing here catches exceptions, so a failing file or ACL call stops
    ''' midway with the earlier steps already done.
    ''' </summary>
    Private Sub Button1_Click(sender As Object, e As EventArgs) Handles Button1.Click

        ' The step is chosen by which panel is visible; each step hides its panel and exits, so
        ' one click advances one page.
        If Panel2.Visible = True And CheckBox1.Checked = True Then
            Panel2.Visible = False
            Panel1.Top = Panel2.Top
            Panel1.Left = Panel2.Left
            CheckBox1.Visible = False
            Panel1.Visible = True
            Exit Sub
        End If

        If Panel1.Visible Then
            Panel1.Visible = False
            Panel3.Visible = True
            Exit Sub
        End If

        ' Only TextBoxes and ComboBoxes placed directly on TabPage1 are checked; controls nested
        ' inside other containers there are not seen.
        If Panel3.Visible Then

            For Each c As Control In Me.TabPage1.Controls
                Dim m As TextBox = TryCast(c, TextBox)
                If m IsNot Nothing Then
                    ' TextBox6 is copied to Firma_PDV below and is the only text field allowed to
                    ' be empty.
                    If m.Name <> "TextBox6" Then
                        If m.Text = "" Then
                            MsgBox("Svi podaci osim PDV broja moraju biti uneseni")
                            m.Focus()
                            Exit Sub
                        End If
                    End If
                End If
            Next

            For Each c As Control In Me.TabPage1.Controls
                Dim m As ComboBox = TryCast(c, ComboBox)
                If m IsNot Nothing Then
                    If m.Text = "" Then
                        MsgBox("Svi podaci moraju biti uneseni")
                        m.Focus()
                        Exit Sub
                    End If
                End If
            Next
            ' No Exit Sub follows, so once validation passes the installation below runs in this
            ' same click.
            TabControl1.SelectedIndex = 1
        End If

        ' TextBox1 holds the install path; the shortcut and the launch in Timer2_Tick read it
        ' again.
        InstallDir = TextBox1.Text
        If Not Directory.Exists("C:\Program Files\Mitero") Then Directory.CreateDirectory("C:\Program Files\Mitero")
        If Not Directory.Exists(InstallDir) Then Directory.CreateDirectory(InstallDir)
        ' The ACL is set before the dlls subfolder is created, so that folder and the copied files
        ' inherit the current user's Modify rule through the ContainerInherit and ObjectInherit
        ' flags.
        SetSecurity(InstallDir)
        If Not Directory.Exists(InstallDir + "\dlls") Then Directory.CreateDirectory(InstallDir + "\dlls")
        If Not Directory.Exists("C:\Temp") Then Directory.CreateDirectory("C:\Temp")
        ' C:\Temp is the only folder passed with allowEveryone set to True.
        ApplyFolderSecurity("C:\Temp", True)
        CopyDirectoryContents(CurDir() + "\dlls", InstallDir + "\dlls")
        CopyDirectoryContents(CurDir() + "\izvrsni", InstallDir)

        Firma_Naziv = TextBox2.Text
        Firma_Adresa = TextBox3.Text
        Firma_ZipCode = TextBox5.Text
        Firma_Mjesto = TextBox7.Text
        Firma_Entitet = ComboBox1.Text
        Firma_Drzava = ComboBox2.Text
        Firma_JIB = TextBox4.Text
        Firma_PDV = TextBox6.Text
        Firma_Email = TextBox8.Text
        Firma_Telefon = TextBox9.Text

        ' Index 1 sets Veleprodaja and index 2 sets Ugostiteljstvo. Any other index sets neither,
        ' and nothing here resets them to False.
        If ComboBox3.SelectedIndex = 1 Then
            Veleprodaja = True
        End If

        If ComboBox3.SelectedIndex = 2 Then
            Ugostiteljstvo = True
        End If

        ' The INI files are edited in the setup's own inifile folder, not in the install folder;
        ' the copy after these writes carries them over.
        Dim p1 As New IniFile(CurDir() & "\inifile\artikli.ini")
        p1.putIniSettings("art", "firmanaziv", Firma_Naziv)
        p1.putIniSettings("art", "pjnaziv", "PJ broj 1")
        p1.putIniSettings("art", "pjsjediste", Firma_Adresa & ", " & Firma_Mjesto)
        p1.putIniSettings("art", "jib", Firma_JIB)
        p1.putIniSettings("art", "pdv", Firma_PDV)
        p1.putIniSettings("art", "Ugostiteljstvo", Ugostiteljstvo)
        p1.putIniSettings("art", "Veleprodaja", Veleprodaja)

        Dim p2 As New IniFile(CurDir() & "\inifile\kalkulacije.ini")
        p2.putIniSettings("KALKULACIJE", "Firma_Naziv", Firma_Naziv)
        p2.putIniSettings("KALKULACIJE", "Firma_Mjesto", Firma_Mjesto)
        p2.putIniSettings("KALKULACIJE", "Firma_Adresa", Firma_Adresa)
        p2.putIniSettings("KALKULACIJE", "Firma_Jib", Firma_JIB)
        p2.putIniSettings("KALKULACIJE", "Firma_Pdv", Firma_PDV)
        p2.putIniSettings("KALKULACIJE", "Ugostiteljstvo", Ugostiteljstvo)
        p2.putIniSettings("KALKULACIJE", "Veleprodaja", Veleprodaja)
        p2.putIniSettings("KALKULACIJE", "Pj_Naziv", "PJ broj 1, " & Firma_Mjesto)

        Dim p3 As New IniFile(CurDir() & "\inifile\partneri.ini")
        p3.putIniSettings("partneri", "FIRMA_NAZIV", Firma_Naziv)
        p3.putIniSettings("partneri", "PJ_SJEDISTE", Firma_Adresa & ", " & Firma_Mjesto)
        p3.putIniSettings("partneri", "JIB", Firma_JIB)
        p3.putIniSettings("partneri", "PDV", Firma_PDV)
        p3.putIniSettings("partneri", "PJ_NAZIV", "PJ broj 1, " & Firma_Mjesto)

        Dim p4 As New IniFile(CurDir() & "\inifile\prodaja.ini")
        p4.putIniSettings("prodaja", "Firma_naziv", Firma_Naziv)
        p4.putIniSettings("prodaja", "Firma_adresa", Firma_Adresa)
        p4.putIniSettings("prodaja", "Firma_mjesto", Firma_Mjesto)
        p4.putIniSettings("prodaja", "Firma_jib", Firma_JIB)
        p4.putIniSettings("prodaja", "Firma_pdv", Firma_PDV)
        p4.putIniSettings("prodaja", "PoslovnaJedinicaVeleprodaje", Veleprodaja)
        p4.putIniSettings("prodaja", "Ugostiteljstvo", Ugostiteljstvo)

        Dim p5 As New IniFile(CurDir() & "\inifile\materijal.ini")
        p5.putIniSettings("materijal", "firmanaziv", Firma_Naziv)
        p5.putIniSettings("materijal", "pjsjediste", Firma_Adresa & ", " & Firma_Mjesto)
        p5.putIniSettings("materijal", "jib", Firma_JIB)
        p5.putIniSettings("materijal", "pdv", Firma_PDV)

        Dim p6 As New IniFile(CurDir() & "\inifile\androidpopis.ini")
        p6.putIniSettings("firma", "Firma_Naziv", Firma_Naziv)
        p6.putIniSettings("firma", "Firma_adresa", Firma_Adresa)
        p6.putIniSettings("firma", "Firma_mjesto", Firma_Mjesto)
        p6.putIniSettings("firma", "Firma_Email", Firma_Email)
        p6.putIniSettings("firma", "Firma_JIB", Firma_JIB)
        p6.putIniSettings("firma", "Firma_PDV", Firma_PDV)

        Dim p7 As New IniFile(CurDir() & "\inifile\servis.ini")
        p7.putIniSettings("firma", "Firma_Naziv", Firma_Naziv)
        p7.putIniSettings("firma", "Firma_Adresa", Firma_Adresa)
        p7.putIniSettings("firma", "Firma_Mjesto", Firma_Mjesto)
        p7.putIniSettings("firma", "Firma_Email", Firma_Email)
        p7.putIniSettings("firma", "Firma_JIB", Firma_JIB)
        p7.putIniSettings("firma", "Firma_PDV", Firma_PDV)

        ' CopyDirectoryContents skips files that already exist. A reinstall over an existing
        ' folder therefore keeps the old INI and data files, and the new company values do not
        ' reach them.
        CopyDirectoryContents(CurDir() & "\inifile", InstallDir)
        CopyDirectoryContents(CurDir() & "\data", InstallDir)
        If CheckBox3.Checked = True Then MakeShortCut("", TextBox1.Text & "\Biznis11.exe", 1, "RMK 2023", TextBox1.Text, "")

        ' MsgBox is modal, so the timer below is enabled only after the user closes the message.
        MsgBox("Softwer je uspješni instaliran" & vbCrLf & "Korisnicko ime je >>servis<<, Lozinka je >>111<<")
        ' The launch and exit are handed to Timer2, so they run on a later tick after this handler
        ' has returned.
        Timer2.Enabled = True

    End Sub

    Private Sub CheckBox1_CheckedChanged(sender As Object, e As EventArgs) Handles CheckBox1.CheckedChanged
        ' Button1 stays disabled until the license checkbox is ticked.
        Button1.Enabled = CheckBox1.Checked
    End Sub

    Private Sub CheckBox2_CheckedChanged(sender As Object, e As EventArgs) Handles CheckBox2.CheckedChanged
        ' Every CheckBox directly inside Panel3 follows CheckBox2, which makes it a select-all
        ' switch.
        For Each c As Control In Me.Panel3.Controls
            Dim m As CheckBox = TryCast(c, CheckBox)
            If m IsNot Nothing Then
                m.Checked = CheckBox2.Checked
            End If
        Next
        TextBox2.Focus()
    End Sub

    Private Sub ComboBox2_SelectedIndexChanged(sender As Object, e As EventArgs) Handles ComboBox2.SelectedIndexChanged

        ' Rows are cleared first, so switching the country replaces the table instead of appending
        ' to it. An index outside 0 to 5 leaves the table empty.
        DGPorezi.Rows.Clear()
        If ComboBox2.SelectedIndex = 0 Then

            ' The columns are code, label, rate and the tax share of a gross amount,
            ' rate/(100+rate)*100. For 17 % that is 17/117*100 = 14.5299, so a gross 117 contains
            ' 17 of tax. Values are written with comma decimals.
            DGPorezi.Rows.Add(New String() {"A", "Bez PDV", "0,00", "0,00"})
            DGPorezi.Rows.Add(New String() {"E", "PDV 17 %", "17,00", "14,5299"})
            DGPorezi.Rows.Add(New String() {"K", "Bez PDV", "0,00", "0,00"})

        End If

        If ComboBox2.SelectedIndex = 1 Then

            DGPorezi.Rows.Add(New String() {"1", "Opšta stopa 21 %", "21,00", "17,355"})
            DGPorezi.Rows.Add(New String() {"2", "Snižena stopa 7 %", "7,00", "6,54"})
            DGPorezi.Rows.Add(New String() {"3", "Nulta stopa", "0,00", "0,00"})

        End If

        If ComboBox2.SelectedIndex = 2 Then

            DGPorezi.Rows.Add(New String() {"1", "Opšta stopa 25 %", "25,00", "20,00"})
            DGPorezi.Rows.Add(New String() {"2", "Snižena stopa 13 %", "13,00", "11,5044"})
            DGPorezi.Rows.Add(New String() {"3", "Snižena stopa 5 %", "5,00", "4,76"})
            DGPorezi.Rows.Add(New String() {"4", "Nulta stopa", "0,00", "0,00"})

        End If

        If ComboBox2.SelectedIndex = 3 Then

            DGPorezi.Rows.Add(New String() {"1", "Opšta stopa 22 %", "22,00", "18,033"})
            ' Same formula for a fractional rate: 9.5/109.5*100 = 8.6758.
            DGPorezi.Rows.Add(New String() {"2", "Snižena stopa 9,5 %", "9,5", "8,6758"})
            DGPorezi.Rows.Add(New String() {"3", "Snižena stopa 5 %", "5,00", "4,76"})
            DGPorezi.Rows.Add(New String() {"4", "Nulta stopa", "0,00", "0,00"})

        End If

        If ComboBox2.SelectedIndex = 4 Then

            ' These rows are identical to those for index 3.
            DGPorezi.Rows.Add(New String() {"1", "Opšta stopa 22 %", "22,00", "18,033"})
            DGPorezi.Rows.Add(New String() {"2", "Snižena stopa 9,5 %", "9,5", "8,6758"})
            DGPorezi.Rows.Add(New String() {"3", "Snižena stopa 5 %", "5,00", "4,76"})
            DGPorezi.Rows.Add(New String() {"4", "Nulta stopa", "0,00", "0,00"})

        End If

        If ComboBox2.SelectedIndex = 5 Then

            DGPorezi.Rows.Add(New String() {"1", "Opšta stopa PDV-a za oporezivi promet dobara i usluga ili uvoz dobara 20 %", "20,00", "16,667"})
            DGPorezi.Rows.Add(New String() {"2", "Posebna stopa PDV-a za promet dobara i usluga ili uvoz dobara 10 %", "10,00", "9,0909"})
            DGPorezi.Rows.Add(New String() {"3", "PDV nadoknada za poljoprivrednike 8 %", "8,00", "7,4074"})
            DGPorezi.Rows.Add(New String() {"4", "Nulta stopa", "0,00", "0,00"})

        End If

    End Sub

    ''' <summary>
    ''' Copies only the files missing at the destination; a missing source folder is skipped without
    ''' notice.
    ''' </summary>
    Private Sub CopyDirectoryContents(sourcePath As String, destinationPath As String)
        If Not Directory.Exists(sourcePath) Then
            Exit Sub
        End If

        If Not Directory.Exists(destinationPath) Then
            Directory.CreateDirectory(destinationPath)
        End If

        ' AllDirectories combined with fileInfo.Name flattens the tree, so files from subfolders
        ' land in the destination root. When two files share a name, the first one copied wins
        ' because the later ones find it already there.
        For Each filePath As String In Directory.GetFiles(sourcePath, "*.*", SearchOption.AllDirectories)
            Dim fileInfo As New FileInfo(filePath)
            Dim destinationFilePath As String = Path.GetFullPath(Path.Combine(destinationPath, fileInfo.Name))

            If File.Exists(destinationFilePath) Then
            Else
                File.Copy(filePath, destinationFilePath)
            End If
        Next

    End Sub

    ''' <summary>
    ''' Applies the folder ACL without the Everyone rule.
    ''' </summary>
    Private Sub SetSecurity(FolderPath As String)

        ApplyFolderSecurity(FolderPath, False)

    End Sub

    ''' <summary>
    ''' Adds a Modify rule for the current user, inherited by subfolders and files, optionally adds
    ''' an Everyone rule, and writes the ACL back. Changing the ACL needs rights over the folder,
    ''' and the resulting exception is not caught here.
    ''' </summary>
    Private Sub ApplyFolderSecurity(FolderPath As String, allowEveryone As Boolean)

        If Environment.OSVersion.Platform <> PlatformID.Win32NT Then Exit Sub ' Mono has no Windows ACLs.
        Dim CurrentUser As String = WindowsIdentity.GetCurrent().Name
        Dim dInfo As IO.DirectoryInfo = New IO.DirectoryInfo(FolderPath)
        ' The ACL starts from the folder's own, so other users and the system accounts keep their
        ' access. Protection keeps the inherited rules as the folder's own.
        Dim dSecurity As DirectorySecurity = dInfo.GetAccessControl()
        dSecurity.AddAccessRule(New FileSystemAccessRule(CurrentUser, FileSystemRights.Modify, InheritanceFlags.ContainerInherit Or InheritanceFlags.ObjectInherit, PropagationFlags.None, AccessControlType.Allow))
        dSecurity.SetAccessRuleProtection(True, True)
        If allowEveryone Then
            ' WorldSid is the Everyone group, and with these inheritance flags its FullControl
            ' also reaches everything created under the folder.
            Dim sid As New SecurityIdentifier(WellKnownSidType.WorldSid, Nothing)
            dSecurity.AddAccessRule(New FileSystemAccessRule(sid, FileSystemRights.FullControl, InheritanceFlags.ContainerInherit Or InheritanceFlags.ObjectInherit, PropagationFlags.None, AccessControlType.Allow))
        End If
        dInfo.SetAccessControl(dSecurity)

    End Sub

    ''' <summary>
    ''' Creates the shortcut through the late-bound WScript.Shell COM object. The .lnk name and its
    ''' desktop location are fixed, so every call targets the same file.
    ''' </summary>
    Public Sub MakeShortCut(arguments As String, targetPath As String, windowstyle As Integer, description As String, workingDirectory As String, iconLocation As String)
        Dim shell = CreateObject("Wscript.shell")
        Dim shortcut As IWshRuntimeLibrary.IWshShortcut = shell.CreateShortcut(Environment.GetFolderPath(Environment.SpecialFolder.Desktop) & "\Biznis 2023.lnk")
        With shortcut
            .Arguments = arguments
            .TargetPath = targetPath
            .WindowStyle = windowstyle
            .Description = description
            .WorkingDirectory = workingDirectory
            .Save()
        End With
    End Sub

    Private Sub Timer2_Tick(sender As Object, e As EventArgs) Handles Timer2.Tick

        ' The timer is disabled first so this handler runs only once.
        Timer2.Enabled = False

        ' Launching the program is optional, but Application.Exit runs either way.
        If CheckBox5.Checked = True Then
            Me.Cursor = Cursors.WaitCursor
            Dim startInfo As New ProcessStartInfo(Path.GetFullPath(TextBox1.Text + "\Biznis11.exe"))
            startInfo.WindowStyle = ProcessWindowStyle.Normal
            Process.Start(startInfo)
            Me.Cursor = Cursors.Default
        End If
        Application.Exit()

    End Sub

End Class
