Public Class frmMain
    Private Sub frmMain_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        Me.Visible = False
    End Sub
    Private Sub UpdateProgram()
        Dim procesi() As Process
        Dim resp As Integer
        procesi = Process.GetProcessesByName("robno_materijal")
        If procesi.Length = 0 Then
        Else
            resp = MsgBox("Postoji nova verzija programa." & vbCrLf &
                   "Medjutim Vaš program radi" & vbCrLf &
                   "Da li želite da zatvorim program i instaliram novu veziju ?", vbYesNo)
            If resp = vbNo Then
                Application.Exit()
                Exit Sub
            Else
                For Each pro As Process In Process.GetProcessesByName("robno_materijal")
                    pro.Kill()
                Next
            End If
        End If
        ProgressBar1.Visible = True
        Dim downloads As String
        downloads = Environ("USERPROFILE") + "\Downloads"

        If Not System.IO.Directory.Exists(downloads + "\prodajaupdate") Then
            System.IO.Directory.CreateDirectory(downloads + "\prodajaupdate")
        End If

        'Ovo je adresa datoteke koju zelimo da skinemo koja je postavljena na cloud
        Dim urlExe As String = My.Settings.UpdateUrl + "robno_materijal.exe"
        Dim urlPdb As String = My.Settings.UpdateUrl + "robno_materijal.pdb"
        Using webC As New System.Net.WebClient
            webC.DownloadFile(urlExe, downloads + "\prodajaupdate\robno_materijal.exe")
            ProgressBar1.Value = 25

            webC.DownloadFile(urlPdb, downloads + "\prodajaupdate\robno_materijal.pdb")
            ProgressBar1.Value = 50
        End Using
        'pozvali smo PDB datoteku da sluzi kao pomoc pri debagiranju
        'Kopiramo novu verziju EXE filea u folder programa, overwrite bez obzira da li file postoji ili ne postoji
        If System.IO.File.Exists(downloads + "\prodajaupdate\robno_materijal.exe") Then
            System.IO.File.Copy(downloads + "\prodajaupdate\robno_materijal.exe",
                                          My.Application.Info.DirectoryPath + "\robno_materijal.exe", True)
        End If

        ProgressBar1.Value = 75
        'Kopiramo novu verziju PDB filea u folder programa, overwrite bez obzira da li file postoji ili ne postoji
        If System.IO.File.Exists(downloads + "\prodajaupdate\robno_materijal.pdb") Then

            System.IO.File.Copy(downloads + "\prodajaupdate\robno_materijal.pdb",
                                          My.Application.Info.DirectoryPath + "\robno_materijal.pdb", True)
        End If
        ProgressBar1.Value = 100
        Process.Start(System.IO.Path.Combine(My.Application.Info.DirectoryPath, "robno_materijal.exe"))

        Application.Exit()
    End Sub

    Private Sub Timer1_Tick(sender As Object, e As EventArgs) Handles Timer1.Tick
        Timer1.Enabled = False
        Me.Visible = True
        UpdateProgram()
    End Sub

    Private Sub frmMain_Shown(sender As Object, e As EventArgs) Handles Me.Shown
        If VersionWeb() > VersionLocal() Then
            Timer1.Enabled = True
        Else
            Dim procesi() As Process
            procesi = Process.GetProcessesByName("robno_materijal")
            If procesi.Length = 0 Then
                Process.Start(System.IO.Path.Combine(My.Application.Info.DirectoryPath, "robno_materijal.exe"))
            End If


            Application.Exit()
        End If
    End Sub

    'Verzija koju server objavljuje u verzija.txt pored robno_materijal.exe
    Friend Function VersionWeb() As Version
        Using webC As New System.Net.WebClient
            Return New Version(webC.DownloadString(My.Settings.UpdateUrl + "verzija.txt").Trim())
        End Using
    End Function

    'Verzija datoteke robno_materijal.exe u folderu programa
    Friend Function VersionLocal() As Version
        Return New Version(FileVersionInfo.GetVersionInfo(My.Application.Info.DirectoryPath + "\robno_materijal.exe").FileVersion)
    End Function
End Class
