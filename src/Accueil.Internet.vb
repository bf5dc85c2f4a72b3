' Part of the main form that handles its import, renumbering, copy/move and quit menu entries,
' plus standalone helper functions. Internet import first checks connectivity, then reads a stored
' user setting to choose between a site-choice dialog and the shared navigator form opened on its
' main page. The helpers query WMI for a disk serial and a BIOS serial, fold a string into an
' 8-digit code, strip accents or trailing "20" pairs, and probe a URL with a timeout. They share
' no state; the only field is the navigator reference.
Imports Microsoft.Office.Interop
Imports System.IO
Imports System.IO.File
Imports System.Data.OleDb
Imports System.Net
Imports System.Threading
Partial Public Class Accueil
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Declared without New, so it must be assigned before the import handler runs, which
    ''' dereferences it without a check.
    ''' </summary>
    Public FrmNAV As frm_Navigateur

    Private Sub ImporterDepuisInternetToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles ImporterDepuisInternetToolStripMenuItem.Click
        If Not IsConnectedToInternet() Then MsgBox("veuillez vous connecter à Internet.") : Exit Sub
        Dim choix_site As Boolean = False
        ' Registry value "MF" under DataWh/ListItem; a missing value defaults to "0", which means
        ' the site-choice dialog is shown.
        choix_site = (GetSetting("DataWh", "ListItem", "MF", "0") = "0")
        If choix_site Then
            ChoixSite.ShowDialog()
        Else
            ' The blocking check only triggers a warning; the navigator is still opened on the
            ' main page afterwards.
            If FrmNAV.Test_silencieux_Page_bloquee("principal") Then
                MsgBox("le site phil-ouest est temporairement bloqué, si le blocage persiste merci de contacter CONTACT@EDITEUR.EXAMPLE en précisant le contenu de ce message.")
            End If
            FrmNAV.ADRESSE_A_LANCER = frm_Navigateur.PAGE_PRINCIPALE
            FrmNAV.ShowDialog()
        End If
    End Sub

    Private Sub QuitterToolStripMenuItem_Click_1(sender As Object, e As EventArgs) Handles QuitterToolStripMenuItem.Click
        Me.Close()
    End Sub

    ''' <summary>
    ''' Only the listed vowels, lowercase and their UCase forms, are replaced; every other character
    ''' is returned unchanged.
    ''' </summary>
    Function SupprimerAccents(chaine As String) As String
        chaine = chaine.Replace("é", "e")
        chaine = chaine.Replace("è", "e")
        chaine = chaine.Replace("ê", "e")
        chaine = chaine.Replace("ë", "e")
        chaine = chaine.Replace("à", "a")
        chaine = chaine.Replace("â", "a")
        chaine = chaine.Replace("î", "i")
        chaine = chaine.Replace("ï", "i")
        chaine = chaine.Replace("ô", "o")
        chaine = chaine.Replace("ù", "u")
        chaine = chaine.Replace("û", "u")
        chaine = chaine.Replace(UCase("é"), UCase("e"))
        chaine = chaine.Replace(UCase("è"), UCase("e"))
        chaine = chaine.Replace(UCase("ê"), UCase("e"))
        chaine = chaine.Replace(UCase("ë"), UCase("e"))
        chaine = chaine.Replace(UCase("à"), UCase("a"))
        chaine = chaine.Replace(UCase("â"), UCase("a"))
        chaine = chaine.Replace(UCase("î"), UCase("i"))
        chaine = chaine.Replace(UCase("ï"), UCase("i"))
        chaine = chaine.Replace(UCase("ô"), UCase("o"))
        chaine = chaine.Replace(UCase("ù"), UCase("u"))
        chaine = chaine.Replace(UCase("û"), UCase("u"))
        Return chaine
    End Function

    ''' <summary>
    ''' Returns the trimmed SerialNumber, "vide" when WMI or the partition lookup yields nothing,
    ''' and "err" on any exception.
    ''' </summary>
    Private Function GetDriveSerialNumber() As String
        Dim objWMIeVOLUME, objItem As Object
        Dim strLogical, strPhysical As String
        Dim objCollect As Object
        objItem = Nothing
        GetDriveSerialNumber = "vide"
        Try
            ' GetDirectoryRoot gives a root such as "C:\", and only its first character, the drive
            ' letter, is kept for the WMI key.
            strLogical = IO.Directory.GetDirectoryRoot(System.IO.Directory.GetCurrentDirectory())
            If strLogical.Length > 0 Then
                strLogical = Mid$(strLogical, 1, 1)
            Else
                strLogical = Mid$(My.Application.Info.DirectoryPath, 1, 1)
            End If
            If strLogical.Length <> 0 Then
                objWMIeVOLUME = GetObject("winmgmts:root\cimv2")
                strPhysical = strLogical
                GetDriveSerialNumber = "vide"
                If Not objWMIeVOLUME Is Nothing Then
                    ' Each association query keeps only the first result (Exit For), following
                    ' logical disk, then partition, then disk drive, then physical media.
                    objCollect = objWMIeVOLUME.ExecQuery("REFERENCES OF {Win32_LogicalDisk='" & strPhysical & ":'} WHERE ResultClass = Win32_LogicalDiskToPartition")
                    For Each objDiskPartition In objCollect
                        objItem = objDiskPartition
                        objItem = GetObject("winmgmts:" & objItem.Antecedent)
                        Exit For
                    Next
                    If Not objItem Is Nothing Then
                        Dim strPartition As String
                        strPartition = objItem.DeviceId
                        objCollect = objWMIeVOLUME.ExecQuery("REFERENCES OF {Win32_DiskPartition='" & strPartition & "'} WHERE ResultClass=Win32_DiskDriveToDiskPartition")
                        For Each objDiskDrive In objCollect
                            objItem = objDiskDrive
                            objItem = GetObject("winmgmts:" & objItem.Antecedent)
                            Exit For
                        Next
                        Dim strDisk As String
                        strDisk = objItem.DeviceId
                        objCollect = objWMIeVOLUME.ExecQuery("REFERENCES OF {Win32_PhysicalMedia='" & strDisk & "'} WHERE ResultClass=Win32_DiskDrivePhysicalMedia")
                        For Each objPhysicalDisk In objCollect
                            objItem = objPhysicalDisk
                            objItem = GetObject("winmgmts:" & objItem.Antecedent)
                            Exit For
                        Next
                        GetDriveSerialNumber = Trim(objItem.SerialNumber)
                    End If
                End If
            End If
        Catch ex As Exception
            GetDriveSerialNumber = "err"
        End Try
    End Function

    ''' <summary>
    ''' Folds the last 10 characters into a weighted sum and keeps the last 8 digits; for "AB",
    ''' (65+1)*10 + (66+2)*1 = 728, plus 10991995 gives "10992723".
    ''' </summary>
    Private Function transform(Num As String) As String
        Dim l As Integer
        Dim p As Integer
        Dim valeur As Double = 0
        transform = ""
        ' An empty input returns "", as does any exception caught below.
        If Num = "" Then Exit Function
        Try
            If Num.Length > 10 Then
                Num = Mid(Num, Num.Length - 9, Num.Length)
            End If
            For l = 1 To Num.Length
                p = Num.Length - (l - 1)
                ' Each character code is offset by its 1-based position and scaled by a power of
                ' ten set by its distance from the right end.
                valeur += (Asc(Mid(Num, l, 1)) + l) * 10 ^ (p - 1)
            Next
            ' Raises short sums to at least 8 digits, so the result after trimming is always
            ' exactly 8 characters.
            If valeur < 10000000 Then
                valeur = valeur + 10991995
            End If
            Dim NumRétour As String = Trim(valeur.ToString("########################################"))
            If NumRétour.Length > 8 Then
                NumRétour = Mid(NumRétour, NumRétour.Length - 7, NumRétour.Length)
            End If
            Return (NumRétour)
        Catch ex As Exception

        End Try
    End Function

    ''' <summary>
    ''' Despite the name, it reads Win32_BIOS; the last enumerated object's SerialNumber wins, "" if
    ''' none, "errb" on failure.
    ''' </summary>
    Private Function GetBaseBoardSerialNumber() As String
        Dim objWMIService As Object, objItems As Object
        Dim strComputer As String, objItem As Object, NumSerie As Object
        strComputer = "."
        NumSerie = ""
        Try
            objWMIService = GetObject("winmgmts:\\" & strComputer & "\root\cimv2") 'mot clé winmgt
            objItems = objWMIService.ExecQuery("Select * from Win32_BIOS")
            For Each objItem In objItems
                NumSerie = objItem.SerialNumber.ToString
            Next objItem
            GetBaseBoardSerialNumber = NumSerie
        Catch ex As Exception
            NumSerie = "errb"
            GetBaseBoardSerialNumber = NumSerie
        End Try
    End Function

    ''' <summary>
    ''' Trims, then repeatedly drops a trailing "20" pair: " 1220 " gives "12", and "2020" gives "".
    ''' </summary>
    Private Function Supprimer20ADroite(st As String) As String
        st = Trim(st)
        While st.Length >= 2 AndAlso Mid(st, st.Length - 1, 2) = "20"
            st = Mid(st, 1, st.Length - 2)
        End While
        Return st
    End Function


    ''' <summary>
    ''' Timeout is in milliseconds (HttpWebRequest.Timeout). Only a 200 status returns True; errors
    ''' and timeouts raise exceptions, which are swallowed and return False.
    ''' </summary>
    Function accespageTimeOut(ByVal url As String, ByVal time_out As Integer) As Boolean
        accespageTimeOut = False
        Try
            Dim req As HttpWebRequest = WebRequest.Create(url)
            req.Timeout = time_out
            Dim resp As HttpWebResponse = req.GetResponse
            If resp.StatusCode = 200 Then accespageTimeOut = True
            resp.Close()
        Catch e As System.Net.WebException
        Catch ex As Exception
        End Try
    End Function

    Private Sub ToolStripMenuItem12_Click(sender As Object, e As EventArgs) Handles ToolStripMenuItem12.Click
        RenumFiche.ShowDialog()
    End Sub

    Private Sub ToolStripMenuItem10_Click(sender As Object, e As EventArgs) Handles ToolStripMenuItem10.Click
        Renumerotation.ShowDialog()
    End Sub


    Private Sub CopierDansLaCollectionCouranteToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles CopierDansLaCollectionCouranteToolStripMenuItem.Click
        ' Copies the selected records within the current collection; moving them to another
        ' collection goes through a separate dialog below.
        copier_fiche_multiple()
    End Sub

    Private Sub DéplacerDansUneAutreCollectionToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles DéplacerDansUneAutreCollectionToolStripMenuItem.Click
        CopierVersAutreBiblio.ShowDialog()
    End Sub



End Class
