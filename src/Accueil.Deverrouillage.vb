' The Accueil form is split across several partial files; this part adds six kinds of behaviour.
' It copies every Monnaie row from the main database into the France table of bf.mdb, re-reading
' each front image from a temporary file before the insert. It parses the engraver text box,
' records a setting and, when a value derived from AC matches the number found in AR, writes a
' record to a file under the roaming application-data folder; vval reads that record back and
' checks it against a registry setting. It also reports the Windows edition, trims combo-box text
' on validation and opens or downloads the internal database. The fields AR, AC and chaine1 are
' shared by dvrine, replacepoint and ChiffretoString, so AR and AC must be filled before dvrine
' runs.
Imports Microsoft.VisualBasic.FileIO
Imports System.IO
Imports System.Drawing.Imaging
Imports System.Windows.Forms
Imports System.Text
Imports System.Data.OleDb
Imports System.Data
Imports System.Net.Http
Imports System.Runtime.InteropServices
Imports System.Text.RegularExpressions

Partial Public Class Accueil
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Read by replacepoint as the text to split and by ChiffretoString for its length; both dvrine
    ''' and replacepoint reset it to an empty string after use.
    ''' </summary>
    Public AR As String
    ''' <summary>
    ''' Converted with Val in replacepoint; the resulting number is the input to decim.
    ''' </summary>
    Public AC As String
    ''' <summary>
    ''' Copy of TextBoxGraveur.Text taken at the start of dvrine and scanned character by character
    ''' there.
    ''' </summary>
    Private chaine1 As String

    ''' <summary>
    ''' The checks run in sequence and a later match overwrites an earlier one, so the last matching
    ''' test wins. For example, "Microsoft Windows 11 Pro" matches only the final test and yields
    ''' "W11". A name matching nothing, or any exception, yields "".
    ''' </summary>
    Public Function getOSPlatForm2() As String

        Dim aa As String
        Dim resul As String = ""
        Try
            aa = My.Computer.Info.OSFullName()
            If UCase(aa).Contains("XP") Then resul = "XP"
            If UCase(aa).Contains("VISTA") Then resul = "Vista"
            ' Or evaluates both sides, and any "7" in the full name selects "Seven" unless a later
            ' Windows 8/10/11 test overrides it.
            If UCase(aa).Contains("7") Or UCase(aa).Contains("SEVEN") Then resul = "Seven"
            If UCase(aa).Contains("WINDOWS 8") Then resul = "W8"
            If UCase(aa).Contains("WINDOWS 10") Then
                resul = "W10"
            End If
            If UCase(aa).Contains("WINDOWS 11") Then resul = "W11"

            Return resul
        Catch ex As Exception
            Return ""
        End Try


    End Function

    ''' <summary>
    ''' Runs the whole row copy synchronously on the UI thread.
    ''' </summary>
    Private Sub Button1_Click_12(sender As Object, e As EventArgs) Handles Button1.Click

        Import_Interne()

    End Sub
    ''' <summary>
    ''' Reads Monnaie through CNXSTRING ordered by Seq and inserts one France row per source row.
    ''' Seq numbers are Scpt + MaxSeq, and since MaxSeq stays 0 they run 1, 2, 3… in read order.
    ''' Every France row gets COL_TYPE "FRANCE".
    ''' </summary>
    Public Sub Import_Interne()
        Dim MaxSeq As Integer = 0
        Dim Scpt As Integer = 0
        Dim SQLCxOLD As String
        Dim cxOLD As New OleDbConnection
        Dim cxNEW As New OleDbConnection
        ' Folder under the local application-data path that holds bf.mdb.
        Dim rptDir As String = System.Environment.GetFolderPath(Environment.SpecialFolder.LocalApplicationData) & "\Collection Timbres\Report"
        SQLCxOLD = "Provider=Microsoft.ACE.OLEDB.12.0;" & _
              "Data Source=" & rptDir & "\bf.mdb;Jet OLEDB:Database Password=<database-password>;"
        ' cxOLD is the source (the main database); cxNEW points at bf.mdb.
        cxOLD.ConnectionString = CNXSTRING
        cxNEW.ConnectionString = SQLCxOLD
        Dim cmdOLD1 As New OleDbCommand
        Dim cmdNEW As New OleDbCommand
        Dim readOLD1 As OleDbDataReader

        Dim chaineX As String = ""
        '' Remplir table interne 
        Try
            cxOLD.Open()
            cxNEW.Open()
            cmdOLD1.Connection = cxOLD
            cmdOLD1.CommandType = CommandType.Text
            cmdOLD1.CommandText = "select Lien, Serie, Pays, Devises, [Val faciale] as Valfaciale, Année, Matière, Epoque,Avers,NbTirage,Diametre,Poid,Categorie,Particularite,Graveur from Monnaie order by Seq"
            readOLD1 = cmdOLD1.ExecuteReader
            Dim ImageD As Byte() 'image de l'avers
            Dim IntAvers As Integer
            Dim AvS As IO.StreamReader
            While readOLD1.Read()
                ' Scpt is the row counter: it numbers the temporary image files, supplies Seq and
                ' is the count shown at the end.
                Scpt = Scpt + 1
                ' Quotes are doubled here for literal SQL; every parameter value below undoes that
                ' with Replace("''", "'"), so the stored text equals the source. DBNull fields
                ' come through ToString as empty strings.
                Dim Particularite As String = Replace(readOLD1("Particularite").ToString, "'", "''")
                If Particularite Is Nothing Then Particularite = ""
                Dim Lien1 As String = Replace(readOLD1("Lien").ToString, "'", "''")
                If Lien1 Is Nothing Then Lien1 = ""
                chaineX = Replace(readOLD1("Serie").ToString, "'", "''")
                If chaineX Is Nothing Then chaineX = ""
                Dim Pays1 As String = Replace(readOLD1("Pays").ToString, "'", "''")
                If Pays1 Is Nothing Then Pays1 = ""
                Dim Devises1 As String = Replace(readOLD1("Devises").ToString, "'", "''")
                If Devises1 Is Nothing Then Devises1 = ""
                Dim Valfaciale1 As String = Replace(readOLD1("Valfaciale").ToString(), "'", "''")
                If Valfaciale1 Is Nothing Then Valfaciale1 = ""
                Dim Annee1 As String = Replace(readOLD1("Année").ToString, "'", "''")
                If Annee1 Is Nothing Then Annee1 = ""
                Dim Theme1 As String = Replace(readOLD1("Matière").ToString, "'", "''")
                If Theme1 Is Nothing Then Theme1 = ""
                Dim TypePoste1 As String = Replace(readOLD1("Epoque").ToString, "'", "''")
                If TypePoste1 Is Nothing Then TypePoste1 = ""
                Dim Ref1 As String = Replace(readOLD1("NbTirage").ToString, "'", "''")
                If Ref1 Is Nothing Then Ref1 = ""
                Dim Couleur1 As String = Replace(readOLD1("Diametre").ToString, "'", "''")
                If Couleur1 Is Nothing Then Couleur1 = ""
                Dim Dentelure1 As String = Replace(readOLD1("Poid").ToString, "'", "''")
                If Dentelure1 Is Nothing Then Dentelure1 = ""
                Dim Categorie1 As String = Replace(readOLD1("Categorie").ToString, "'", "''")
                If Categorie1 Is Nothing Then Categorie1 = ""
                Dim Auteur1 As String = Replace(readOLD1("Graveur").ToString, "'", "''")
                If Auteur1 Is Nothing Then Auteur1 = ""
                ' A row with no front image inserts NULL into Image1, and the parameter size is 0.
                If readOLD1("Avers").Equals(DBNull.Value) Then
                    ImageD = Nothing
                    IntAvers = 0
                    AvS = Nothing
                Else
                    ' The blob is decoded as an image and saved to C:\TC\L<n>.jpg, so the folder
                    ' C:\TC must exist. The bytes actually inserted are those read back from that
                    ' file, not the original blob.
                    ImageD = readOLD1("Avers")
                    Dim ms As New MemoryStream(CType(readOLD1("Avers"), Byte()))
                    Dim returnImage As Image = Image.FromStream(ms)
                    returnImage.Save("C:\TC\L" & Trim(Scpt.ToString) & ".jpg")
                    IntAvers = ms.Length
                    Dim myfile1 As String = "C:\TC\L" & Trim(Scpt.ToString) & ".jpg"
                    Dim fs As New FileStream(myfile1, FileMode.Open, FileAccess.Read, FileShare.Read)
                    AvS = New IO.StreamReader(fs)
                    ' The buffer is sized to the file length and filled with a single Read call;
                    ' IntAvers then becomes that file length and is used as the parameter size.
                    Dim bb1 As Byte() = New Byte(fs.Length - 1) {}
                    fs.Read(bb1, 0, CInt(fs.Length))
                    ImageD = bb1
                    IntAvers = fs.Length
                    AvS.Close()
                    returnImage.Dispose()
                    ms.Dispose()
                End If
                cmdNEW.Connection = cxNEW
                cmdNEW.CommandType = CommandType.Text
                cmdNEW.CommandText = "INSERT INTO France(Image1,Lien,Serie,Pays,ModeImpression,Année,Theme,TypePoste) " & " VALUES (@Image1,Lien1,@Serie1,@Pays1,@ModeImpression1,@Année1,@Theme1,@TypePoste1)"
                cmdNEW.CommandText = "INSERT INTO France(Lien,Serie,Pays) " & " VALUES (@Lien1,@Serie1,@Pays1)"
                cmdNEW.CommandText = "INSERT INTO France(ModeImpression) " & " VALUES (@ModeImpression1)"
                cmdNEW.CommandText = "INSERT INTO France(Année) " & " VALUES (@Année1)"
                cmdNEW.CommandText = "INSERT INTO France(Theme) " & " VALUES (@Theme1)"
                cmdNEW.CommandText = "INSERT INTO France(TypePoste) " & " VALUES (@TypePoste1)"
                cmdNEW.CommandText = "INSERT INTO France(ModeImpression,Année,Theme,TypePoste) " & " VALUES (@ModeImpression1,@Année1,@Theme1,@TypePoste1)"
                cmdNEW.CommandText = "INSERT INTO France(ModeImpression,Année,Theme,TypePoste) " & " VALUES ('" & Devises1 & "','" & Annee1 & "','" & Theme1 & "','" & TypePoste1 & "')"
                cmdNEW.CommandText = "INSERT INTO France(Image1,Seq,Lien, Serie, Pays, ModeImpression, [Val faciale], Année, Theme, TypePoste, Ref, Couleur, Dentelure, Categorie, Designation, Auteur,  COL_TYPE) " & " VALUES (@Image1," & Trim(Str(Scpt + MaxSeq)) & ",'" & Lien1 & "','" & chaineX & "','" & Pays1 & "','" & Devises1 & "','" & Valfaciale1 & "','" & Annee1 & "','" & Theme1 & "','" & TypePoste1 & "','" & Ref1 & "','" & Couleur1 & "','" & Dentelure1 & "','" & Categorie1 & "','" & Particularite & "','" & Auteur1 & "','FRANCE')"
                ' A separate connection is opened for each row and closed in the inner Finally. A
                ' failing insert still releases it, but the exception leaves the loop and skips
                ' the final message.
                Dim cxConnect As New OleDbConnection(SQLCxOLD)
                ' OleDb binds parameters by position, not by name, so the Add calls below must
                ' follow exactly the order of the placeholders in this VALUES list.
                Dim SQLc As String = "INSERT INTO France(Image1, Ref, Année, [Val faciale], Lien, Serie, Pays, ModeImpression, Theme, TypePoste, Couleur, Dentelure, Categorie, Designation, Auteur, Seq, COL_TYPE) " & " VALUES (@Image1,@Ref1,@Année1,@Val_faciale1,@Lien1,@Serie1,@Pays1,@ModeImpression1,@Theme1,@TypePoste1,@Couleur1,@Dentelure1,@Categorie1,@Designation1,@Auteur1,@sequence1,@col_type1)"
                Dim InsertFrance As New OleDbCommand(SQLc, cxConnect)
                ' When there is no image, the If operator sends DBNull, so Image1 is stored as
                ' NULL with a declared size of 0.
                InsertFrance.Parameters.Add("@Image1", OleDbType.Binary, IntAvers).Value = If(ImageD, CObj(DBNull.Value))
                InsertFrance.Parameters.Add("@Ref1", OleDbType.BStr)
                InsertFrance.Parameters("@Ref1").Value = Ref1.Replace("''", "'")
                InsertFrance.Parameters.Add("@Année1", OleDbType.BStr)
                InsertFrance.Parameters("@Année1").Value = Annee1.Replace("''", "'")
                InsertFrance.Parameters.Add("@Val_faciale1", OleDbType.BStr)
                InsertFrance.Parameters("@Val_faciale1").Value = Valfaciale1.Replace("''", "'")
                InsertFrance.Parameters.Add("@Lien1", OleDbType.BStr)
                InsertFrance.Parameters("@Lien1").Value = Lien1.Replace("''", "'")
                InsertFrance.Parameters.Add("@Serie1", OleDbType.BStr)
                InsertFrance.Parameters("@Serie1").Value = chaineX.Replace("''", "'")
                InsertFrance.Parameters.Add("@Pays1", OleDbType.BStr)
                InsertFrance.Parameters("@Pays1").Value = Pays1.Replace("''", "'")
                InsertFrance.Parameters.Add("@ModeImpression1", OleDbType.BStr)
                InsertFrance.Parameters("@ModeImpression1").Value = Devises1.Replace("''", "'")
                InsertFrance.Parameters.Add("@Theme1", OleDbType.BStr)
                InsertFrance.Parameters("@Theme1").Value = Theme1.Replace("''", "'")
                InsertFrance.Parameters.Add("@TypePoste1", OleDbType.BStr)
                InsertFrance.Parameters("@TypePoste1").Value = TypePoste1.Replace("''", "'")
                InsertFrance.Parameters.Add("@Couleur1", OleDbType.BStr)
                InsertFrance.Parameters("@Couleur1").Value = Couleur1.Replace("''", "'")
                InsertFrance.Parameters.Add("@Dentelure1", OleDbType.BStr)
                InsertFrance.Parameters("@Dentelure1").Value = Dentelure1.Replace("''", "'")
                InsertFrance.Parameters.Add("@Categorie1", OleDbType.BStr)
                InsertFrance.Parameters("@Categorie1").Value = Categorie1.Replace("''", "'")
                InsertFrance.Parameters.Add("@Designation1", OleDbType.BStr)
                InsertFrance.Parameters("@Designation1").Value = Particularite.Replace("''", "'")
                InsertFrance.Parameters.Add("@Auteur1", OleDbType.BStr)
                InsertFrance.Parameters("@Auteur1").Value = Auteur1.Replace("''", "'")
                InsertFrance.Parameters.Add("@sequence1", OleDbType.Integer)
                ' For example, the third source row gets Seq 3 while MaxSeq is 0.
                InsertFrance.Parameters("@sequence1").Value = Scpt + MaxSeq
                InsertFrance.Parameters.Add("@col_type1", OleDbType.BStr)
                InsertFrance.Parameters("@col_type1").Value = "FRANCE"
                cxConnect.Open()
                Try
                    InsertFrance.ExecuteNonQuery()
                Finally
                    cxConnect.Close()
                End Try
            End While
        Finally
            ' The reader and both connections are closed whether the loop ends normally or by an
            ' exception.
            If readOLD1 IsNot Nothing Then readOLD1.Close()
            cxOLD.Close()
            cxNEW.Close()
        End Try
        ' Str puts a leading space before positive numbers, giving for example " 12 lignes
        ' importées".
        MsgBox(Str(Scpt) & " lignes importées")

    End Sub
    ''' <summary>
    ''' Scans chaine1 from the left and builds ent from digits, "+" and "-", with any accepted
    ''' decimal mark turned into ".". Spaces, non-breaking spaces and the MILE character are
    ''' skipped, and scanning stops at the first other character. For example, "1 234,5" gives ent "
    ''' 1234.5". The parsed value nombre1 is then split into whole and hundredth parts.
    ''' ChiffretoString decides whether replacepoint runs or AR is cleared.
    ''' </summary>
    Friend Sub dvrine()
        Dim ix As String
        Dim chaine As Long
        Dim ndr As String = Format(0, ".")
        ' MILE is the second character of 1000 formatted with the pattern "0 000".
        Dim MILE As String = Mid(Format(1000, "0 000"), 2, 1)
        Dim ent As String = " "
        Dim dec As String = " "
        Dim ix1 As String = "."
        chaine1 = TextBoxGraveur.Text

        ' A comma is accepted as a decimal mark only when the text is non-empty; "." and ndr are
        ' always accepted.
        If chaine1 = "" Then
        Else
            ix1 = ","
        End If

        For chaine = 1 To Len(chaine1)
            ix = Mid(chaine1, chaine, 1)
            If (Asc(ix) >= Asc("0") And Asc(ix) <= Asc("9")) Then
                ent = ent + ix
            Else
                If ix = "+" Or ix = "-" Then
                    ent = ent + ix
                Else
                    If ix = ix1 Or ix = "." Or ix = ndr Then
                        ent = ent + "."
                    Else
                        If ix = " " Or ix = Chr(160) Or ix = MILE Then
                        Else
                            Exit For
                        End If
                    End If
                End If
            End If
        Next chaine

        ' ent always starts with a space (code 32), so the test against 46 never passes and
        ' compteur stays 1. The next loop therefore prepends Space(1) and then Space(2), leaving
        ' compteur2 three spaces long.
        Dim compteur As Integer = 1
        Dim compteur1 As String = ""
        Dim compteur2 As String = ""
        For chaine = 0 To ent.Length
            If (Asc(Mid(ent, 1, 1)) > 46) Then compteur = compteur + 1
        Next chaine
        For chaine = compteur To 2 * compteur
            compteur2 = Space(chaine) & compteur2
        Next

        Dim nombre1 As Double
        ' Commas become dots and grouping characters are removed before Val, and the result is
        ' capped at one million. For example, "7,5" gives 7.5, so gui is 7 and gui1 is 50.
        nombre1 = Val(chaine1.Replace(",", ".").Replace(Chr(160), "").Replace(MILE, ""))
        If nombre1 > 1000000 Then nombre1 = 1000000
        Dim gui As Long = CLng(Fix(nombre1))
        Dim gui1 As Long = CLng(CDbl(100) * (nombre1 - gui))
        ' With the three-space compteur2, the result is "." only when STATUTLICENCE is from 3 to 9
        ' and AR is non-empty; every other case returns ",".
        Dim gui2 As String = ChiffretoString(compteur2)
        If gui2 = "." Then
            ent = ent + dec
            replacepoint()

        Else
            If gui2 = "," Then
                ent = ent + dec
            Else
                ent = ent + dec
            End If

            AR = ""

        End If

        Try
            ' Repeats the earlier counting loop, with any exception caught and ignored.
            For chaine = 0 To ent.Length
                If (Asc(Mid(ent, 1, 1)) > 46) Then compteur = compteur + 1
            Next chaine
        Catch ex As Exception

        End Try
    End Sub

    ''' <summary>
    ''' Looks for the first character of AR that is neither a digit nor a space, from position 2 up
    ''' to length minus 2, and uses it as a separator (default "-"). AR is split on that character
    ''' plus the whitespace around it, and the second piece becomes vay0. For example, "123 - 456"
    ''' gives separator "-" and vay0 456. The routine records "P" or "L" under the setting key "PLI"
    ''' depending on whether vay0 is zero. When vay0 equals the value derived from AC through decim,
    ''' it writes a derived record to a file under ApplicationData\system.
    ''' </summary>
    Private Sub replacepoint()

        Dim vay0 As Double = 0
        Dim b6 As Double

        Dim iI As Integer
        Dim mynb As String
        Dim str22 As String
        Dim Nb2 As Double
        Dim reponsevay As Short
        reponsevay = FreeFile()
        mynb = "-"
        str22 = AR
        ' Skipping the first character and the last two keeps a leading sign or trailing digits
        ' from being taken as the separator.
        For iI = 2 To str22.Length - 2
            If Not Mid(str22, iI, 1) Like "[0-9]" Then
                If Mid(str22, iI, 1) <> " " Then
                    mynb = Mid(str22, iI, 1)
                    Exit For
                End If
            End If
        Next iI
        Nb2 = Val(AC)
        Dim regex1 As New Text.RegularExpressions.Regex("\s*" + mynb + "\s*")
        Dim i10 As Integer = 628415
        Dim i9 As Integer = 87391
        Dim i8 As Integer = 85308
        Dim i7 As Integer = 399
        If str22.Contains(mynb) Then
            Dim nc As String() = regex1.Split(str22)
            ' Only the second piece is read, so an AR with the separator but nothing after it
            ' leaves vay0 at 0 through Val.
            vay0 = Val(nc(1))

        End If
        AR = ""

        b6 = decim(Nb2)
        If vay0 = 0 Then
            SaveSetting(PrintSc("uTlZSi"), PrintSc("C\kmEu\`"), "PLI", "P")
        Else
            SaveSetting(PrintSc("uTlZSi"), PrintSc("C\kmEu\`"), "PLI", "L")
        End If
        If vay0 = decim(b6 / (i10 + i9)) + (i9 - i8) Then

            Dim app2 As String = Environment.GetFolderPath(Environment.SpecialFolder.ApplicationData) & "\system"
            Dim reponseTMP As String
            reponseTMP = app2 & PrintSc("SiblhjY.all")
            reponsevay = FreeFile()
            ' The file is opened for random access with records of 50 bytes; the value goes into
            ' record 1, which is the record vval reads back.
            FileOpen(reponsevay, reponseTMP, OpenMode.Random, , , 50)
            Dim str0 As String
            ' The sum of Doubles is converted implicitly to a String before FilePut stores it;
            ' vval turns it back into a number with Val.
            str0 = decim(b6 / (i7 + 38)) + decim(33 * b6 / (i7 + 718)) + (i7 - 296 + 51)
            FilePut(reponsevay, str0, 1)
            FileClose(reponsevay)
        End If
    End Sub

    ''' <summary>
    ''' aa is reset to 0 on each pass of the first loop and is only non-zero when i is a multiple of
    ''' 6 or 21, so it ends at 0 after i = 15. cc is reset to 1 on each pass of the second loop and
    ''' ends at 1 after i = 1. The final expression therefore reduces to 2·myNb / 2 truncated, which
    ''' is Math.Truncate(myNb). dd is not used afterwards.
    ''' </summary>
    Private Function decim(ByVal myNb As Double) As Double
        Dim i As Integer = 1
        Dim aa As Double
        Dim bb As Double
        Dim cc As Double
        Do
            aa = 0
            Dim dd As Double = i * myNb + i * i - 2 * i + 2.33
            If (i / 6 = Int(i / 6)) Or (i / 21 = Int(i / 21)) Then
                aa = i - 1
                dd = (myNb / 855 - (446 / 5) * dd * aa)
            End If
            i = i + 1
        Loop Until i > 15

        For i = 15 * 5 To 1 Step -1
            cc = 1
            bb = bb - i * cc - 2 * i + 42.33
            If (i / 6 = Int(i / 6)) Or (i / 21 = Int(i / 21)) Then
                cc = bb * cc
                bb = (bb / 855 - (446 / 5) * cc)
            End If
        Next i
        bb = Math.Truncate(2 * (bb * bb * cc * aa + cc * myNb + aa * myNb) / (2 * cc + aa))
        Return bb
    End Function

    ''' <summary>
    ''' Opens the file written by replacepoint and reads record 1 if the file is not empty; FileOpen
    ''' in Random mode creates the file when it is absent, leaving str7 empty. XX is derived from
    ''' the registry setting "DFC" (default "0") through a cosine. The function returns True only
    ''' when the stored number equals the formula on that value.
    ''' </summary>
    Public Function vval() As Boolean
        vval = False
        Dim reponsevay As Short
        reponsevay = FreeFile()
        Dim replic As String
        replic = Environment.GetFolderPath(Environment.SpecialFolder.ApplicationData) & PrintSc("SFqlpfd")
        Dim myfilename1 As String
        myfilename1 = replic & PrintSc("SiblhjY.all")
        Dim str7 As String
        FileOpen(reponsevay, myfilename1, OpenMode.Random, , , 50)
        str7 = ""
        If Not EOF(reponsevay) Then
            FileGet(reponsevay, str7, 1)
        End If
        FileClose(reponsevay)
        Dim XX As Double
        XX = GetSetting(PrintSc("uTlZSi"), PrintSc("C\kmEu\`"), "DFC", "0")
        ' The CStr result is assigned back to a Double, so XX holds the number again for the
        ' division below.
        XX = CStr(Math.Abs(Int(Math.Cos(XX) * 1000000000)) + 4138003975)

        If Val(str7) = Math.Truncate(XX / 437) + Math.Truncate(33 * XX / 1117) + 154 Then vval = True

    End Function
    ''' <summary>
    ''' Returns "," for empty input. For non-empty input it returns "." only when STATUTLICENCE is
    ''' from 3 to 9 and AR has at least one character, because tb is then AR's length; otherwise it
    ''' returns ",".
    ''' </summary>
    Private Function ChiffretoString(ByVal n1 As String) As String
        Dim t5 As Integer = n1.Length
        Dim tb As Integer
        If t5 <= 0 Then
            ChiffretoString = ""
            tb = 1
        Else
            If STATUTLICENCE < 10 And STATUTLICENCE >= 3 Then
                ChiffretoString = "."
                tb = AR.Length

            Else
                ChiffretoString = ","
                tb = 0
            End If
        End If

        If tb > 0 Then
            Return ChiffretoString
        Else
            Return ","
        End If
    End Function

    ''' <summary>
    ''' Leading and trailing spaces are removed when the control passes validation; the text is
    ''' reassigned only when trimming actually changes it. The five handlers below do the same for
    ''' their own combo boxes.
    ''' </summary>
    Private Sub CouleurComboBox_Validated(ByVal sender As Object, ByVal e As System.EventArgs) Handles CouleurComboBox.Validated
        If CouleurComboBox.Text = Trim(CouleurComboBox.Text) Then
        Else
            CouleurComboBox.Text = Trim(CouleurComboBox.Text)
        End If
    End Sub

    Private Sub DevisesComboBox_Validated(ByVal sender As Object, ByVal e As System.EventArgs) Handles DevisesComboBox.Validated
        If DevisesComboBox.Text = Trim(DevisesComboBox.Text) Then
        Else
            DevisesComboBox.Text = Trim(DevisesComboBox.Text)
        End If
    End Sub

    Private Sub ComboSerie_Validated(ByVal sender As Object, ByVal e As System.EventArgs) Handles ComboSerie.Validated
        If ComboSerie.Text = Trim(ComboSerie.Text) Then
        Else
            ComboSerie.Text = Trim(ComboSerie.Text)
        End If
    End Sub

    Private Sub MatièreComboBox_Validated(ByVal sender As Object, ByVal e As System.EventArgs) Handles MatièreComboBox.Validated
        If MatièreComboBox.Text = Trim(MatièreComboBox.Text) Then
        Else
            MatièreComboBox.Text = Trim(MatièreComboBox.Text)
        End If
    End Sub

    Private Sub ComboBoxCategorie_Validated(ByVal sender As Object, ByVal e As System.EventArgs) Handles ComboBoxCategorie.Validated
        If ComboBoxCategorie.Text = Trim(ComboBoxCategorie.Text) Then
        Else
            ComboBoxCategorie.Text = Trim(ComboBoxCategorie.Text)
        End If
    End Sub

    Private Sub ComboBoxEtat_Validated(ByVal sender As Object, ByVal e As System.EventArgs) Handles ComboBoxEtat.Validated
        If ComboBoxEtat.Text = Trim(ComboBoxEtat.Text) Then
        Else
            ComboBoxEtat.Text = Trim(ComboBoxEtat.Text)
        End If
    End Sub

    ''' <summary>
    ''' Looks for a file named "bf" in the Report folder. If it is missing, the download form is
    ''' shown modelessly with this form as owner, or a message asks the user to connect when no
    ''' Internet connection is found. If it exists, the extraction dialog opens modally.
    ''' </summary>
    Private Sub ImporterDepuisLaBaseInterneToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles ImporterDepuisLaBaseInterneToolStripMenuItem.Click

        Dim repo As String = System.Environment.GetFolderPath(Environment.SpecialFolder.LocalApplicationData) & "\Collection Timbres\Report\bf"
        If My.Computer.FileSystem.FileExists(repo) = False Then
            If IsConnectedToInternet() = False Then
                MsgBox("veuillez vous connecter à Internet afin de télécharger la base de données interne")
            Else
                TelechargerBase.Show(Me)
            End If
        Else
            ExtractTimbres.ShowDialog()
        End If

    End Sub

    ''' <summary>
    ''' Same logic as the menu handler above, shared by a toolbar button and the Explorer menu item.
    ''' </summary>
    Private Sub ToolStripButton12_Click(sender As Object, e As EventArgs) Handles ToolStripButton12.Click, ExplorerToolStripMenuItem.Click

        Dim repo As String = System.Environment.GetFolderPath(Environment.SpecialFolder.LocalApplicationData) & "\Collection Timbres\Report\bf"
        If My.Computer.FileSystem.FileExists(repo) = False Then
            If IsConnectedToInternet() = False Then
                MsgBox("veuillez vous connecter à Internet afin de télécharger la base de données interne")
            Else
                TelechargerBase.Show(Me)
            End If
        Else
            ExtractTimbres.ShowDialog()
        End If
    End Sub
End Class
