Imports SetupBiznis2023

''' <summary>
''' The setup's jobs through frmMain. Each test lays out a setup folder as the distribution has it and
''' works in it; under Mono "C:\..." is a path under that folder, whose C:/ tree stands in for drive C:.
''' </summary>
Public Class SetupTests
    Implements IDisposable

    Private ReadOnly folder As String = Path.Combine(Path.GetTempPath(), "setup-" & Path.GetRandomFileName())
    ''' <summary>
    ''' The install folder lies under this test's own C:/ tree, and Dispose ends every process whose
    ''' command line names a path under that tree.
    ''' </summary>
    Private ReadOnly installDir As String = Path.Combine(folder, "C:/Program Files/Mitero/Robno2023")
    Private ReadOnly desktop As String = Path.Combine(folder, "Desktop")
    Private form As frmMain

    Public Sub New()
        ' The payload folders (dlls, izvrsni with a subfolder, data, inifile) are laid out here;
        ' the install folder, its dlls folder, C:/Temp and Desktop all exist before the form
        ' starts.
        For Each dir As String In {"dlls", "izvrsni/sub", "inifile", "data", "C:/Program Files/Mitero/Robno2023/dlls", "C:/Temp", "Desktop"}
            Directory.CreateDirectory(Path.Combine(folder, dir))
        Next
        Dim built As String = AppDomain.CurrentDomain.BaseDirectory
        File.Copy(Path.Combine(built, "Licencni ugovor za krajnjeg korisnika.rtf"), Path.Combine(folder, "Licencni ugovor za krajnjeg korisnika.rtf"))
        ' Copied from the test build, so that the install test can later find this executable
        ' running from the install folder.
        File.Copy(Path.Combine(built, "Biznis11.exe"), Path.Combine(folder, "izvrsni/Biznis11.exe"))
        File.WriteAllText(Path.Combine(folder, "izvrsni/sub/pomoc.txt"), "pomoc")
        File.WriteAllText(Path.Combine(folder, "dlls/biblioteka.txt"), "biblioteka")
        File.WriteAllText(Path.Combine(folder, "data/podaci.txt"), "novi podaci")
        ' Each entry is "file:section": for example "kalkulacije:KALKULACIJE" makes
        ' kalkulacije.ini with the header [KALKULACIJE] and one verzija key, and the install then
        ' adds its keys after that key.
        For Each ini As String In {"artikli:art", "kalkulacije:KALKULACIJE", "partneri:partneri", "prodaja:prodaja", "materijal:materijal", "androidpopis:firma", "servis:firma"}
            Dim parts() As String = ini.Split(":"c)
            File.WriteAllText(Path.Combine(folder, "inifile", parts(0) & ".ini"), "[" & parts(1) & "]" & vbCrLf & "verzija=2023" & vbCrLf)
        Next
        ' Made current before the form is built, and the licence copied into this folder is what
        ' RichTextBox1 is expected to show at once.
        Directory.SetCurrentDirectory(folder)
        ' The desktop folder points at the test's own Desktop, where the install test reads the
        ' shortcut.
        Environment.SetEnvironmentVariable("XDG_DESKTOP_DIR", desktop)
        ' Module values outlive a single test, so both flags are reset before each form; otherwise
        ' a flag set by one install would turn up in the next test's INI files.
        Globals.Veleprodaja = False
        Globals.Ugostiteljstvo = False
        form = New frmMain()
        ' Shown, because a control on a form that was never shown reports Visible false, and the
        ' panel checks below would mean nothing.
        form.Show()
    End Sub

    Public Sub Dispose() Implements IDisposable.Dispose
        form.Dispose()
        ' TakeQuit comes after the form is gone and takes any quit it left, then the installed
        ' program's processes are ended before rm removes the folder.
        TakeQuit()
        KillAll(Running(Path.Combine(folder, "C:")))
        Process.Start("rm", "-rf """ & folder & """").WaitForExit()
    End Sub

    ''' <summary>Accepts the licence and steps on to the company data.</summary>
    Private Sub ToCompanyData()
        form.CheckBox1.Checked = True
        ' Ticking the box enables Button1; the first click shows the install folder and the second
        ' shows the modules and company data, as the two tests below check step by step.
        form.Button1.PerformClick()
        form.Button1.PerformClick()
    End Sub

    ''' <summary>Fills every field but the optional PDV number.</summary>
    Private Sub FillCompanyData(vrsta As Integer)
        form.TextBox2.Text = "Mitero doo"
        form.TextBox3.Text = "Glavna 1"
        form.TextBox4.Text = "4400000000001"
        form.TextBox5.Text = "78000"
        form.TextBox7.Text = "Banja Luka"
        form.TextBox8.Text = "info@example.org"
        form.TextBox9.Text = "051111111"
        ' ComboBox2 is the country, and index 0 gives the A, E, K tax codes in the country test.
        form.ComboBox1.SelectedIndex = 3
        form.ComboBox2.SelectedIndex = 0
        ' vrsta picks the kind of business: 1 gives Veleprodaja=True, 2 gives Ugostiteljstvo=True
        ' with Veleprodaja false, and 0 is used where neither flag is checked.
        form.ComboBox3.SelectedIndex = vrsta
    End Sub

    ''' <summary>
    ''' The name is a path relative to the install folder, such as "dlls/biblioteka.txt".
    ''' </summary>
    Private Function Installed(name As String) As String
        Return File.ReadAllText(Path.Combine(installDir, name))
    End Function

    <Fact>
    Public Sub LicenceMustBeAcceptedAndOdustaniEndsTheSetup()
        Assert.Contains("Licencni ugovor za krajnjeg korisnika", form.RichTextBox1.Text)
        ' Button1 stays disabled until CheckBox1 is ticked, and is disabled again once it is
        ' cleared.
        Assert.False(form.Button1.Enabled)
        form.CheckBox1.Checked = True
        Assert.True(form.Button1.Enabled)
        form.CheckBox1.Checked = False
        Assert.False(form.Button1.Enabled)

        ' The form hides only as its events run, so PumpUntil gives it up to five seconds.
        form.Button2.PerformClick()
        Assert.True(PumpUntil(Function() Not form.Visible, 5))
    End Sub

    <Fact>
    Public Sub DaljeShowsTheInstallFolder()
        form.CheckBox1.Checked = True
        form.Button1.PerformClick()

        Assert.False(form.Panel2.Visible)
        Assert.True(form.Panel1.Visible)
        ' The install folder is shown but read-only, so the user can't edit the path.
        Assert.True(form.TextBox1.ReadOnly)
    End Sub

    <Fact>
    Public Sub DaljeShowsModulesAndCompanyData()
        ToCompanyData()

        Assert.False(form.Panel1.Visible)
        Assert.True(form.Panel3.Visible)
        Assert.Equal({"Podaci o firmi", "Porezi"}, form.TabControl1.TabPages.Cast(Of TabPage)().Select(Function(t) t.Text))
    End Sub

    <Fact>
    Public Sub AllModulesTicksAndClearsEveryModule()
        ToCompanyData()
        ' OfType is lazy, so each Count below reads the boxes again after CheckBox2 changes.
        Dim modules = form.Panel3.Controls.OfType(Of CheckBox)()

        form.CheckBox2.Checked = True
        Assert.Equal(8, modules.Count(Function(c) c.Checked))
        form.CheckBox2.Checked = False
        Assert.Equal(0, modules.Count(Function(c) c.Checked))
    End Sub

    <Fact>
    Public Sub EachCountryReplacesTheTaxRates()
        ToCompanyData()
        ' Countries follow ComboBox2's order, each with its tax codes in column 0 and one rate
        ' that must appear in column 2; for example index 0 gives A, E, K and 17,00.
        Dim expected = {({"A", "E", "K"}, "17,00"), ({"1", "2", "3"}, "21,00"), ({"1", "2", "3", "4"}, "25,00"),
                        ({"1", "2", "3", "4"}, "22,00"), ({"1", "2", "3", "4"}, "22,00"), ({"1", "2", "3", "4"}, "20,00")}

        For country As Integer = 0 To 5
            form.ComboBox2.SelectedIndex = country
            ' The grid's new row holds no tax and is left out; comparing the codes exactly also
            ' proves that a country's rows replace the previous ones rather than add to them.
            Dim rows = form.DGPorezi.Rows.Cast(Of DataGridViewRow)().Where(Function(r) Not r.IsNewRow).ToList()
            Assert.Equal(expected(country).Item1, rows.Select(Function(r) CStr(r.Cells(0).Value)))
            Assert.Contains(expected(country).Item2, rows.Select(Function(r) CStr(r.Cells(2).Value)))
        Next
    End Sub

    <Fact>
    Public Sub AnEmptyFieldGetsTheMessageAndNothingIsInstalled()
        ToCompanyData()
        FillCompanyData(0)
        ' Two required fields are emptied, and focus must go to whichever comes first in the tab
        ' page's controls.
        form.TextBox3.Text = ""
        form.TextBox8.Text = ""
        Using boxes As New MsgBoxes()
            form.Button1.PerformClick()
            ' TextBox8 comes before TextBox3 in the tab page's controls.
            Assert.Same(form.TextBox8, form.ActiveControl)

            form.TextBox3.Text = "Glavna 1"
            form.TextBox8.Text = "info@example.org"
            ' With every text filled in, an unselected country gets a different message, and focus
            ' moves to ComboBox2.
            form.ComboBox2.SelectedIndex = -1
            form.Button1.PerformClick()
            Assert.Same(form.ComboBox2, form.ActiveControl)

            ' One box opened for each click, in order: the first says only the PDV number may be
            ' left empty.
            Assert.Equal({"Svi podaci osim PDV broja moraju biti uneseni", "Svi podaci moraju biti uneseni"}, boxes.Texts)
        End Using
        ' Neither rejected click copied any file into the install folder, which the constructor
        ' left empty.
        Assert.Empty(Directory.GetFiles(installDir))
    End Sub

    <Fact>
    Public Sub InstallCopiesThePayloadAndWritesTheCompanyData()
        ' A file of the same name already stands in the install folder, to check that the install
        ' doesn't overwrite it.
        File.WriteAllText(Path.Combine(installDir, "podaci.txt"), "stari podaci")
        ToCompanyData()
        FillCompanyData(1)
        Using boxes As New MsgBoxes()
            form.Button1.PerformClick()
            Assert.Equal({"Softwer je uspješni instaliran" & vbCrLf & "Korisnicko ime je >>servis<<, Lozinka je >>111<<"}, boxes.Texts)
        End Using

        ' The payload goes flat into the install folder, and a file that stands there is kept.
        Assert.Equal("biblioteka", Installed("dlls/biblioteka.txt"))
        Assert.True(File.Exists(Path.Combine(installDir, "Biznis11.exe")))
        ' pomoc.txt comes from izvrsni/sub, yet it lands at the top of the install folder.
        Assert.Equal("pomoc", Installed("pomoc.txt"))
        Assert.Equal("stari podaci", Installed("podaci.txt"))

        ' The keys follow verzija in [art] in this order: the empty PDV gives "pdv=", pjsjediste
        ' joins the address and the place with a comma, and vrsta 1 gives Veleprodaja=True.
        Assert.Contains("[art]" & vbCrLf & "verzija=2023" & vbCrLf & "firmanaziv=Mitero doo" & vbCrLf & "pjnaziv=PJ broj 1" & vbCrLf &
                        "pjsjediste=Glavna 1, Banja Luka" & vbCrLf & "jib=4400000000001" & vbCrLf & "pdv=" & vbCrLf &
                        "Ugostiteljstvo=False" & vbCrLf & "Veleprodaja=True", Installed("artikli.ini"))
        Assert.Contains("Pj_Naziv=PJ broj 1, Banja Luka", Installed("kalkulacije.ini"))
        Assert.Contains("FIRMA_NAZIV=Mitero doo", Installed("partneri.ini"))
        Assert.Contains("PoslovnaJedinicaVeleprodaje=True", Installed("prodaja.ini"))
        Assert.Contains("jib=4400000000001", Installed("materijal.ini"))
        Assert.Contains("Firma_Email=info@example.org", Installed("androidpopis.ini"))
        Assert.Contains("Firma_Mjesto=Banja Luka", Installed("servis.ini"))
        ' The shortcut is read as the text lines its Save writes, and its target keeps the Windows
        ' backslash path.
        Assert.Contains("TargetPath=C:\Program Files\Mitero\Robno2023\Biznis11.exe", File.ReadAllText(Path.Combine(desktop, "Biznis 2023.lnk")))
    End Sub

    <Fact>
    Public Sub VrstaUgostiteljstvoSetsItsFlagOnly()
        ToCompanyData()
        FillCompanyData(2)
        Using New MsgBoxes()
            form.Button1.PerformClick()
        End Using

        ' Vrsta 2 sets only Ugostiteljstvo, and the two keys are written in this order.
        Assert.Contains("PoslovnaJedinicaVeleprodaje=False" & vbCrLf & "Ugostiteljstvo=True", Installed("prodaja.ini"))
    End Sub

    <Fact>
    Public Sub TheInstalledProgramStartsAfterTheMessageAndTheSetupEnds()
        ToCompanyData()
        FillCompanyData(0)
        Using New MsgBoxes()
            form.Button1.PerformClick()
        End Using

        Assert.True(PumpUntil(Function() Not form.Visible, 10))
        ' Running matches command lines with either separator, so the backslash path finds the
        ' installed exe started through the runtime.
        Assert.True(PumpUntil(Function() Running(Path.Combine(folder, "C:\Program Files\Mitero\Robno2023\Biznis11.exe")).Any(), 10))
    End Sub

End Class
