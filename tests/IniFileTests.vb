Imports SetupBiznis2023

Public Class IniFileTests

    <Fact>
    Public Sub PutIniSettingsWritesAsWindowsDoes()
        Dim folder As String = Path.Combine(Path.GetTempPath(), "ini-" & Path.GetRandomFileName())
        Directory.CreateDirectory(folder)
        Try
            Dim existing As String = Path.Combine(folder, "artikli.ini")
            File.WriteAllText(existing, "; firma" & vbCrLf & "[Art]" & vbCrLf & " JIB = 1" & vbCrLf & vbCrLf & "stari=da" & vbCrLf & "[drugi]" & vbCrLf & "jib=3" & vbCrLf)
            Dim ini As New IniFile(existing)
            ' The section "art" matches "[Art]" whatever the case, and the key "jib" matches " JIB
            ' = 1" once trimmed, so the line is rewritten in place as "JIB=2": it keeps the file's
            ' spelling of the key and loses the spaces.
            ini.putIniSettings("art", "jib", "2")
            ' "novi" isn't in [Art], and each non-blank line of the section moves the insert point
            ' past itself, so the key lands after "stari=da", before "[drugi]", and the blank line
            ' stays where it was.
            ini.putIniSettings("ART", "novi", "x")
            ' [treci] is missing, so its header and key are appended at the end of the file; True
            ' reaches the String parameter as "True".
            ini.putIniSettings("treci", "Veleprodaja", True)
            Assert.Equal("; firma" & vbCrLf & "[Art]" & vbCrLf & "JIB=2" & vbCrLf & vbCrLf & "stari=da" & vbCrLf & "novi=x" & vbCrLf &
                         "[drugi]" & vbCrLf & "jib=3" & vbCrLf & "[treci]" & vbCrLf & "Veleprodaja=True" & vbCrLf, File.ReadAllText(existing))

            Dim missing As String = Path.Combine(folder, "novi.ini")
            ' The file doesn't exist, so the list starts empty and the new file holds only the
            ' section and the key, each ending in CRLF.
            Call New IniFile(missing).putIniSettings("firma", "Firma_Naziv", "Mitero doo")
            Assert.Equal("[firma]" & vbCrLf & "Firma_Naziv=Mitero doo" & vbCrLf, File.ReadAllText(missing))
        Finally
            Directory.Delete(folder, True)
        End Try
    End Sub

End Class
