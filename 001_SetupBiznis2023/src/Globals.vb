''' <summary>
''' The program-wide values of the install: the folder and the company data that frmMain writes
''' into the INI files.
''' </summary>
Public Module Globals
    Public InstallDir As String
    Public Firma_Naziv As String
    Public Firma_Adresa As String
    Public Firma_ZipCode As String
    Public Firma_Mjesto As String
    Public Firma_Entitet As String
    Public Firma_Drzava As String
    Public Firma_JIB As String
    Public Firma_PDV As String
    Public Firma_Email As String
    Public Firma_Telefon As String
    Public Veleprodaja As Boolean
    Public Ugostiteljstvo As Boolean
End Module
