' Recolours the Accueil form from a theme number and up to nine optional colour overrides, and
' optionally loads a stretched background image. Change_Theme first replaces the background image,
' then one Select Case branch fills a fixed set of local colours. Each colour is either the
' theme's default or a caller-supplied packed ARGB integer held in a string. The method then
' pushes those locals onto the form's direct child controls, the children of GroupClasseur and the
' MonnaieDataGridView styles. No state is kept between calls, so every call fully restyles the
' controls it touches from scratch.
Partial Public Class Accueil
    Inherits Form


    ''' <summary>
    ''' None of the ByRef parameters is ever assigned here, so callers' variables come back
    ''' unchanged. Each colour string, when used, goes through CInt, so it must hold something
    ''' convertible to Integer. CFond through CGrille are tied in order to CHECK_COULEUR(1) through
    ''' CHECK_COULEUR(9). That pairing is the same in every theme branch, so a new override
    ''' parameter needs a new index in all nine branches.
    ''' </summary>
    Public Sub Change_Theme(ByRef NumTheme As Integer, Optional ByRef CFond As String = "", Optional ByRef CTitre As String = "", Optional ByRef CFondChamp As String = "",
                            Optional ByRef CTexteChamp As String = "", Optional ByRef CFondCellule1 As String = "", Optional ByRef CTexteCellule1 As String = "",
                            Optional ByRef CFondCellule2 As String = "", Optional ByRef CTexteCellule2 As String = "", Optional ByRef CGrille As String = "",
                            Optional ByRef usimagefond As Boolean = False)

        'Déclaration des couleurs
        Dim couleurTitres, couleurFond, CouleurFondChamp, CouleurTexteChamp, couleurCellulemonnairefond1, couleurCellulemonnairetexte1, couleurCellulemonnairefond2, couleurCellulemonnairetexte2, CouleurGrille, couleurCollectionnee As Color

        'Affectation de l'image de fond du form
        If Me.BackgroundImage IsNot Nothing Then Me.BackgroundImage.Dispose()
        ' The previous image was disposed just above whichever branch runs, so the form never
        ' keeps a disposed image. It is either replaced by a fresh bitmap or cleared to Nothing.
        If usimagefond Then
            Try
                ' Image.FromFile keeps the file open for as long as the image lives. The Dispose
                ' at the top of the next call is what releases IMAGE_FOND before it is loaded
                ' again.
                Me.BackgroundImage = System.Drawing.Bitmap.FromFile(IMAGE_FOND)
                Me.BackgroundImageLayout = ImageLayout.Stretch
            Catch ex As Exception
                ' Any load failure, such as a missing or unreadable file, silently falls back to
                ' no image. BackgroundImageLayout is only set on success, so here it keeps
                ' whatever value it had before.
                Me.BackgroundImage = Nothing
            End Try
        Else
            ' With usimagefond False, which is its default, the form shows only BackColor.
            Me.BackgroundImage = Nothing
        End If


        ' Cases 0 to 7 are named themes, and any other value lands in Case Else. Every branch
        ' assigns Me.BackColor plus all ten locals, so no Color is left at its default Empty value
        ' when the apply loops run.
        Select Case NumTheme
            ' Each override line uses the default when the string is empty or CHECK_COULEUR for
            ' that slot returns False. VB's Or does not short-circuit, so CHECK_COULEUR is called
            ' even for empty strings. Example for theme 0: CFond "" gives RGB(222,201,171). CFond
            ' "-1" with CHECK_COULEUR(1) True gives FromArgb(-1), which is &HFFFFFFFF, opaque
            ' white. The high byte of the integer is the alpha channel.
            Case 0

                'Couleur de fond du frame principal
                If (CFond = "" Or CHECK_COULEUR(1) = False) Then Me.BackColor = Color.FromArgb(222, 201, 171) Else Me.BackColor = Color.FromArgb(CInt(CFond))
                'Couleur des titres
                If (CTitre = "" Or CHECK_COULEUR(2) = False) Then couleurTitres = Color.Black Else couleurTitres = Color.FromArgb(CInt(CTitre))
                'Couleur de fond des champs editables
                If (CFondChamp = "" Or CHECK_COULEUR(3) = False) Then CouleurFondChamp = Color.White Else CouleurFondChamp = Color.FromArgb(CInt(CFondChamp))
                'Couleur des champs editables
                If (CTexteChamp = "" Or CHECK_COULEUR(4) = False) Then CouleurTexteChamp = Color.Maroon Else CouleurTexteChamp = Color.FromArgb(CInt(CTexteChamp))
                'Couleur de fond des cellules 1
                If (CFondCellule1 = "" Or CHECK_COULEUR(5) = False) Then couleurCellulemonnairefond1 = Color.White Else couleurCellulemonnairefond1 = Color.FromArgb(CInt(CFondCellule1))
                'Couleur de texte des cellules 1
                If (CTexteCellule1 = "" Or CHECK_COULEUR(6) = False) Then couleurCellulemonnairetexte1 = Color.Black Else couleurCellulemonnairetexte1 = Color.FromArgb(CInt(CTexteCellule1))
                'Couleur de fond des cellules 2
                If (CFondCellule2 = "" Or CHECK_COULEUR(7) = False) Then couleurCellulemonnairefond2 = Color.FromArgb(237, 230, 201) Else couleurCellulemonnairefond2 = Color.FromArgb(CInt(CFondCellule2))
                'Couleur de texte des cellules 2
                If (CTexteCellule2 = "" Or CHECK_COULEUR(8) = False) Then couleurCellulemonnairetexte2 = Color.Black Else couleurCellulemonnairetexte2 = Color.FromArgb(CInt(CTexteCellule2))
                'Couleur de la grille
                If (CGrille = "" Or CHECK_COULEUR(9) = False) Then CouleurGrille = Color.Gainsboro Else CouleurGrille = Color.FromArgb(CInt(CGrille))

                ' couleurFond only becomes GroupClasseur.BackColor further down and has no
                ' override parameter, so only the theme number changes it.
                couleurFond = Color.White
                ' couleurCollectionnee becomes the grid's DefaultCellStyle.SelectionBackColor at
                ' the end of the method. Like couleurFond, it cannot be overridden by the caller.
                couleurCollectionnee = SystemColors.Highlight

            ' Theme 1 swaps the pattern of theme 0. The field background and cell slot 1 share the
            ' off-white RGB(242,242,234), and cell slot 2 gets white with maroon text.
            Case 1
                ' The form background is written straight to Me.BackColor rather than to a local,
                ' so it takes effect before any control loop runs.
                If (CFond = "" Or CHECK_COULEUR(1) = False) Then Me.BackColor = Color.White Else Me.BackColor = Color.FromArgb(CInt(CFond))

                'Couleur des titres
                If (CTitre = "" Or CHECK_COULEUR(2) = False) Then couleurTitres = Color.Black Else couleurTitres = Color.FromArgb(CInt(CTitre))
                'Couleur de fond des champs editables
                If (CFondChamp = "" Or CHECK_COULEUR(3) = False) Then CouleurFondChamp = Color.FromArgb(242, 242, 234) Else CouleurFondChamp = Color.FromArgb(CInt(CFondChamp))
                'Couleur des champs editables
                If (CTexteChamp = "" Or CHECK_COULEUR(4) = False) Then CouleurTexteChamp = Color.Black Else CouleurTexteChamp = Color.FromArgb(CInt(CTexteChamp))
                'Couleur de fond des cellules 1
                If (CFondCellule1 = "" Or CHECK_COULEUR(5) = False) Then couleurCellulemonnairefond1 = Color.FromArgb(242, 242, 234) Else couleurCellulemonnairefond1 = Color.FromArgb(CInt(CFondCellule1))
                'Couleur de texte des cellules 1
                If (CTexteCellule1 = "" Or CHECK_COULEUR(6) = False) Then couleurCellulemonnairetexte1 = Color.Black Else couleurCellulemonnairetexte1 = Color.FromArgb(CInt(CTexteCellule1))
                'Couleur de fond des cellules 2
                If (CFondCellule2 = "" Or CHECK_COULEUR(7) = False) Then couleurCellulemonnairefond2 = Color.White Else couleurCellulemonnairefond2 = Color.FromArgb(CInt(CFondCellule2))
                'Couleur de texte des cellules 2
                If (CTexteCellule2 = "" Or CHECK_COULEUR(8) = False) Then couleurCellulemonnairetexte2 = Color.Maroon Else couleurCellulemonnairetexte2 = Color.FromArgb(CInt(CTexteCellule2))
                'Couleur de la grille
                If (CGrille = "" Or CHECK_COULEUR(9) = False) Then CouleurGrille = Color.DarkGray Else CouleurGrille = Color.FromArgb(CInt(CGrille))

                couleurFond = Color.WhiteSmoke
                ' Only themes 1 and 5 use a fixed selection colour. Every other branch follows the
                ' system Highlight colour, which changes with the user's Windows settings.
                couleurCollectionnee = Color.FromArgb(146, 202, 252)


            ' Themes 2 and 4 share every default except cell slot 2's background: RGB(250,247,228)
            ' here versus RGB(237,230,201) in theme 4. Changing one does not affect the other.
            Case 2
                ' As in theme 1, an empty or rejected CFond gives a plain white form.
                If (CFond = "" Or CHECK_COULEUR(1) = False) Then Me.BackColor = Color.White Else Me.BackColor = Color.FromArgb(CInt(CFond))

                'Couleur des titres
                If (CTitre = "" Or CHECK_COULEUR(2) = False) Then couleurTitres = Color.Black Else couleurTitres = Color.FromArgb(CInt(CTitre))
                'Couleur de fond des champs editables
                If (CFondChamp = "" Or CHECK_COULEUR(3) = False) Then CouleurFondChamp = Color.FromArgb(248, 245, 233) Else CouleurFondChamp = Color.FromArgb(CInt(CFondChamp))
                'Couleur des champs editables
                If (CTexteChamp = "" Or CHECK_COULEUR(4) = False) Then CouleurTexteChamp = Color.Black Else CouleurTexteChamp = Color.FromArgb(CInt(CTexteChamp))
                'Couleur de fond des cellules 1
                If (CFondCellule1 = "" Or CHECK_COULEUR(5) = False) Then couleurCellulemonnairefond1 = Color.White Else couleurCellulemonnairefond1 = Color.FromArgb(CInt(CFondCellule1))
                'Couleur de texte des cellules 1
                If (CTexteCellule1 = "" Or CHECK_COULEUR(6) = False) Then couleurCellulemonnairetexte1 = Color.Black Else couleurCellulemonnairetexte1 = Color.FromArgb(CInt(CTexteCellule1))
                'Couleur de fond des cellules 2
                If (CFondCellule2 = "" Or CHECK_COULEUR(7) = False) Then couleurCellulemonnairefond2 = Color.FromArgb(250, 247, 228) Else couleurCellulemonnairefond2 = Color.FromArgb(CInt(CFondCellule2))
                'Couleur de texte des cellules 2
                If (CTexteCellule2 = "" Or CHECK_COULEUR(8) = False) Then couleurCellulemonnairetexte2 = Color.Black Else couleurCellulemonnairetexte2 = Color.FromArgb(CInt(CTexteCellule2))
                'Couleur de la grille
                If (CGrille = "" Or CHECK_COULEUR(9) = False) Then CouleurGrille = Color.Gainsboro Else CouleurGrille = Color.FromArgb(CInt(CGrille))

                ' The group box stays white whatever the form colour is, so GroupClasseur stands
                ' out against a tinted or image background.
                couleurFond = Color.White
                couleurCollectionnee = SystemColors.Highlight

            ' Theme 3 is the only theme whose default title colour is Maroon. Its default field
            ' and cell text are blue.
            Case 3 'BORDEAUX

                ' Same white fallback for the form background as themes 1, 2 and 4.
                If (CFond = "" Or CHECK_COULEUR(1) = False) Then Me.BackColor = Color.White Else Me.BackColor = Color.FromArgb(CInt(CFond))

                'Couleur des titres
                If (CTitre = "" Or CHECK_COULEUR(2) = False) Then couleurTitres = Color.Maroon Else couleurTitres = Color.FromArgb(CInt(CTitre))
                'Couleur de fond des champs editables
                If (CFondChamp = "" Or CHECK_COULEUR(3) = False) Then CouleurFondChamp = Color.LemonChiffon Else CouleurFondChamp = Color.FromArgb(CInt(CFondChamp))
                'Couleur des champs editables
                If (CTexteChamp = "" Or CHECK_COULEUR(4) = False) Then CouleurTexteChamp = Color.Blue Else CouleurTexteChamp = Color.FromArgb(CInt(CTexteChamp))
                'Couleur de fond des cellules 1
                If (CFondCellule1 = "" Or CHECK_COULEUR(5) = False) Then couleurCellulemonnairefond1 = Color.PeachPuff Else couleurCellulemonnairefond1 = Color.FromArgb(CInt(CFondCellule1))
                'Couleur de texte des cellules 1
                If (CTexteCellule1 = "" Or CHECK_COULEUR(6) = False) Then couleurCellulemonnairetexte1 = Color.Maroon Else couleurCellulemonnairetexte1 = Color.FromArgb(CInt(CTexteCellule1))
                'Couleur de fond des cellules 2
                If (CFondCellule2 = "" Or CHECK_COULEUR(7) = False) Then couleurCellulemonnairefond2 = Color.LemonChiffon Else couleurCellulemonnairefond2 = Color.FromArgb(CInt(CFondCellule2))
                'Couleur de texte des cellules 2
                If (CTexteCellule2 = "" Or CHECK_COULEUR(8) = False) Then couleurCellulemonnairetexte2 = Color.Blue Else couleurCellulemonnairetexte2 = Color.FromArgb(CInt(CTexteCellule2))
                'Couleur de la grille
                If (CGrille = "" Or CHECK_COULEUR(9) = False) Then CouleurGrille = Color.Gray Else CouleurGrille = Color.FromArgb(CInt(CGrille))

                ' couleurFond is white here as in most themes; only themes 1 and 6 differ.
                couleurFond = Color.White
                couleurCollectionnee = SystemColors.Highlight

            ' Theme 4's cell slot 2 default, RGB(237,230,201), matches theme 0's, while its field
            ' background matches theme 2's.
            Case 4
                ' The white form fallback here differs from theme 0's beige, even though the cell
                ' slot 2 colour is shared with theme 0.
                If (CFond = "" Or CHECK_COULEUR(1) = False) Then Me.BackColor = Color.White Else Me.BackColor = Color.FromArgb(CInt(CFond))

                'Couleur des titres
                If (CTitre = "" Or CHECK_COULEUR(2) = False) Then couleurTitres = Color.Black Else couleurTitres = Color.FromArgb(CInt(CTitre))
                'Couleur de fond des champs editables
                If (CFondChamp = "" Or CHECK_COULEUR(3) = False) Then CouleurFondChamp = Color.FromArgb(248, 245, 233) Else CouleurFondChamp = Color.FromArgb(CInt(CFondChamp))
                'Couleur des champs editables
                If (CTexteChamp = "" Or CHECK_COULEUR(4) = False) Then CouleurTexteChamp = Color.Black Else CouleurTexteChamp = Color.FromArgb(CInt(CTexteChamp))
                'Couleur de fond des cellules 1
                If (CFondCellule1 = "" Or CHECK_COULEUR(5) = False) Then couleurCellulemonnairefond1 = Color.White Else couleurCellulemonnairefond1 = Color.FromArgb(CInt(CFondCellule1))
                'Couleur de texte des cellules 1
                If (CTexteCellule1 = "" Or CHECK_COULEUR(6) = False) Then couleurCellulemonnairetexte1 = Color.Black Else couleurCellulemonnairetexte1 = Color.FromArgb(CInt(CTexteCellule1))
                'Couleur de fond des cellules 2
                If (CFondCellule2 = "" Or CHECK_COULEUR(7) = False) Then couleurCellulemonnairefond2 = Color.FromArgb(237, 230, 201) Else couleurCellulemonnairefond2 = Color.FromArgb(CInt(CFondCellule2))
                'Couleur de texte des cellules 2
                If (CTexteCellule2 = "" Or CHECK_COULEUR(8) = False) Then couleurCellulemonnairetexte2 = Color.Black Else couleurCellulemonnairetexte2 = Color.FromArgb(CInt(CTexteCellule2))
                'Couleur de la grille
                If (CGrille = "" Or CHECK_COULEUR(9) = False) Then CouleurGrille = Color.Gainsboro Else CouleurGrille = Color.FromArgb(CInt(CGrille))

                ' Left white, like themes 0, 2, 3 and 7.
                couleurFond = Color.White
                couleurCollectionnee = SystemColors.Highlight

            ' Theme 5 defaults the grid lines to white, the same as cell slot 2's default
            ' background. With no overrides, the lines are only visible against cell slot 1's
            ' background.
            Case 5 'Vert
                ' The default green form background is built from RGB components, so it is fully
                ' opaque.
                If (CFond = "" Or CHECK_COULEUR(1) = False) Then Me.BackColor = Color.FromArgb(166, 217, 128) Else Me.BackColor = Color.FromArgb(CInt(CFond))

                'Couleur des titres
                If (CTitre = "" Or CHECK_COULEUR(2) = False) Then couleurTitres = Color.Black Else couleurTitres = Color.FromArgb(CInt(CTitre))
                'Couleur de fond des champs editables
                If (CFondChamp = "" Or CHECK_COULEUR(3) = False) Then CouleurFondChamp = Color.White Else CouleurFondChamp = Color.FromArgb(CInt(CFondChamp))
                'Couleur des champs editables
                If (CTexteChamp = "" Or CHECK_COULEUR(4) = False) Then CouleurTexteChamp = Color.FromArgb(64, 0, 0) Else CouleurTexteChamp = Color.FromArgb(CInt(CTexteChamp))
                'Couleur de fond des cellules 1
                If (CFondCellule1 = "" Or CHECK_COULEUR(5) = False) Then couleurCellulemonnairefond1 = Color.FromArgb(244, 243, 206) Else couleurCellulemonnairefond1 = Color.FromArgb(CInt(CFondCellule1))
                'Couleur de texte des cellules 1
                If (CTexteCellule1 = "" Or CHECK_COULEUR(6) = False) Then couleurCellulemonnairetexte1 = Color.Black Else couleurCellulemonnairetexte1 = Color.FromArgb(CInt(CTexteCellule1))
                'Couleur de fond des cellules 2
                If (CFondCellule2 = "" Or CHECK_COULEUR(7) = False) Then couleurCellulemonnairefond2 = Color.White Else couleurCellulemonnairefond2 = Color.FromArgb(CInt(CFondCellule2))
                'Couleur de texte des cellules 2
                If (CTexteCellule2 = "" Or CHECK_COULEUR(8) = False) Then couleurCellulemonnairetexte2 = Color.FromArgb(88, 86, 44) Else couleurCellulemonnairetexte2 = Color.FromArgb(CInt(CTexteCellule2))
                'Couleur de la grille
                If (CGrille = "" Or CHECK_COULEUR(9) = False) Then CouleurGrille = Color.White Else CouleurGrille = Color.FromArgb(CInt(CGrille))

                ' The group box keeps a white background even over the green form.
                couleurFond = Color.White
                ' MediumSeaGreen replaces the system highlight so that selected rows match the
                ' green theme.
                couleurCollectionnee = Color.MediumSeaGreen

            ' Theme 6 and Case Else are the two themes whose default title colour is white. This
            ' suits their dark form backgrounds.
            Case 6 'Gris
                ' DimGray is the default for the form background; CFond can still override it.
                If (CFond = "" Or CHECK_COULEUR(1) = False) Then Me.BackColor = Color.DimGray Else Me.BackColor = Color.FromArgb(CInt(CFond))

                'Couleur des titres
                If (CTitre = "" Or CHECK_COULEUR(2) = False) Then couleurTitres = Color.White Else couleurTitres = Color.FromArgb(CInt(CTitre))
                'Couleur de fond des champs editables
                If (CFondChamp = "" Or CHECK_COULEUR(3) = False) Then CouleurFondChamp = Color.White Else CouleurFondChamp = Color.FromArgb(CInt(CFondChamp))
                'Couleur des champs editables
                If (CTexteChamp = "" Or CHECK_COULEUR(4) = False) Then CouleurTexteChamp = Color.SaddleBrown Else CouleurTexteChamp = Color.FromArgb(CInt(CTexteChamp))
                'Couleur de fond des cellules 1
                If (CFondCellule1 = "" Or CHECK_COULEUR(5) = False) Then couleurCellulemonnairefond1 = Color.White Else couleurCellulemonnairefond1 = Color.FromArgb(CInt(CFondCellule1))
                'Couleur de texte des cellules 1
                If (CTexteCellule1 = "" Or CHECK_COULEUR(6) = False) Then couleurCellulemonnairetexte1 = Color.Maroon Else couleurCellulemonnairetexte1 = Color.FromArgb(CInt(CTexteCellule1))
                'Couleur de fond des cellules 2
                If (CFondCellule2 = "" Or CHECK_COULEUR(7) = False) Then couleurCellulemonnairefond2 = Color.Silver Else couleurCellulemonnairefond2 = Color.FromArgb(CInt(CFondCellule2))
                'Couleur de texte des cellules 2
                If (CTexteCellule2 = "" Or CHECK_COULEUR(8) = False) Then couleurCellulemonnairetexte2 = Color.Black Else couleurCellulemonnairetexte2 = Color.FromArgb(CInt(CTexteCellule2))
                'Couleur de la grille
                If (CGrille = "" Or CHECK_COULEUR(9) = False) Then CouleurGrille = Color.DarkGray Else CouleurGrille = Color.FromArgb(CInt(CGrille))

                ' Theme 6 is the only theme that tints GroupClasseur, using LightGray, instead of
                ' leaving it white or WhiteSmoke.
                couleurFond = Color.LightGray
                ' Theme 6 uses the system highlight for selected cells.
                couleurCollectionnee = SystemColors.Highlight

            ' Theme 7 is the only theme with a blue default title colour and a Tan default grid
            ' line colour.
            Case 7 'JAUNE
                ' Khaki is the default form background for this theme.
                If (CFond = "" Or CHECK_COULEUR(1) = False) Then Me.BackColor = Color.Khaki Else Me.BackColor = Color.FromArgb(CInt(CFond))

                'Couleur des titres
                If (CTitre = "" Or CHECK_COULEUR(2) = False) Then couleurTitres = Color.Blue Else couleurTitres = Color.FromArgb(CInt(CTitre))
                'Couleur de fond des champs editables
                If (CFondChamp = "" Or CHECK_COULEUR(3) = False) Then CouleurFondChamp = Color.White Else CouleurFondChamp = Color.FromArgb(CInt(CFondChamp))
                'Couleur des champs editables
                If (CTexteChamp = "" Or CHECK_COULEUR(4) = False) Then CouleurTexteChamp = Color.Black Else CouleurTexteChamp = Color.FromArgb(CInt(CTexteChamp))
                'Couleur de fond des cellules 1
                If (CFondCellule1 = "" Or CHECK_COULEUR(5) = False) Then couleurCellulemonnairefond1 = Color.LemonChiffon Else couleurCellulemonnairefond1 = Color.FromArgb(CInt(CFondCellule1))
                'Couleur de texte des cellules 1
                If (CTexteCellule1 = "" Or CHECK_COULEUR(6) = False) Then couleurCellulemonnairetexte1 = Color.SaddleBrown Else couleurCellulemonnairetexte1 = Color.FromArgb(CInt(CTexteCellule1))
                'Couleur de fond des cellules 2
                If (CFondCellule2 = "" Or CHECK_COULEUR(7) = False) Then couleurCellulemonnairefond2 = Color.LightGray Else couleurCellulemonnairefond2 = Color.FromArgb(CInt(CFondCellule2))
                'Couleur de texte des cellules 2
                If (CTexteCellule2 = "" Or CHECK_COULEUR(8) = False) Then couleurCellulemonnairetexte2 = Color.Black Else couleurCellulemonnairetexte2 = Color.FromArgb(CInt(CTexteCellule2))
                'Couleur de la grille
                If (CGrille = "" Or CHECK_COULEUR(9) = False) Then CouleurGrille = Color.Tan Else CouleurGrille = Color.FromArgb(CInt(CGrille))

                ' Theme 7 keeps a white group box.
                couleurFond = Color.White
                ' Theme 7 uses the system highlight for selected cells.
                couleurCollectionnee = SystemColors.Highlight

            ' This branch catches every NumTheme outside 0 to 7, including negative values, so an
            ' unknown number always gives this dark style rather than leaving colours unset.
            Case Else 'Style NOIR
                ' The default RGB(40,40,40) is near-black. Titles default to white below so that
                ' labels stay readable on it.
                If (CFond = "" Or CHECK_COULEUR(1) = False) Then Me.BackColor = Color.FromArgb(40, 40, 40) Else Me.BackColor = Color.FromArgb(CInt(CFond))

                'Couleur des titres
                If (CTitre = "" Or CHECK_COULEUR(2) = False) Then couleurTitres = Color.White Else couleurTitres = Color.FromArgb(CInt(CTitre))
                'Couleur de fond des champs editables
                If (CFondChamp = "" Or CHECK_COULEUR(3) = False) Then CouleurFondChamp = Color.White Else CouleurFondChamp = Color.FromArgb(CInt(CFondChamp))
                'Couleur des champs editables
                If (CTexteChamp = "" Or CHECK_COULEUR(4) = False) Then CouleurTexteChamp = Color.Maroon Else CouleurTexteChamp = Color.FromArgb(CInt(CTexteChamp))
                'Couleur de fond des cellules 1
                If (CFondCellule1 = "" Or CHECK_COULEUR(5) = False) Then couleurCellulemonnairefond1 = Color.White Else couleurCellulemonnairefond1 = Color.FromArgb(CInt(CFondCellule1))
                'Couleur de texte des cellules 1
                If (CTexteCellule1 = "" Or CHECK_COULEUR(6) = False) Then couleurCellulemonnairetexte1 = Color.Black Else couleurCellulemonnairetexte1 = Color.FromArgb(CInt(CTexteCellule1))
                'Couleur de fond des cellules 2
                If (CFondCellule2 = "" Or CHECK_COULEUR(7) = False) Then couleurCellulemonnairefond2 = Color.FromArgb(243, 239, 222) Else couleurCellulemonnairefond2 = Color.FromArgb(CInt(CFondCellule2))
                'Couleur de texte des cellules 2
                If (CTexteCellule2 = "" Or CHECK_COULEUR(8) = False) Then couleurCellulemonnairetexte2 = Color.Black Else couleurCellulemonnairetexte2 = Color.FromArgb(CInt(CTexteCellule2))
                'Couleur de la grille
                If (CGrille = "" Or CHECK_COULEUR(9) = False) Then CouleurGrille = Color.Gainsboro Else CouleurGrille = Color.FromArgb(CInt(CGrille))

                ' The group box stays white even in the dark style.
                couleurFond = Color.White
                ' The dark style uses the system highlight for selected cells.
                couleurCollectionnee = SystemColors.Highlight
        End Select


        ' Me.Controls lists only the form's direct children. Controls nested in containers are not
        ' reached, except GroupClasseur's children, which are handled by the next loop.
        For Each box As Control In Me.Controls
            ' Labels and check boxes take the title colour. Control types other than those in the
            ' two tests keep their current colours.
            If TypeOf box Is Label Or TypeOf box Is CheckBox Then
                box.ForeColor = couleurTitres
            End If
            ' This is a separate If rather than ElseIf, but no control can be both a Label or
            ' CheckBox and a ComboBox or TextBox, so at most one of the two tests applies.
            If TypeOf box Is ComboBox Or TypeOf box Is TextBox Then
                ' Text colour for editable fields.
                box.ForeColor = CouleurTexteChamp
                ' Background colour for editable fields.
                box.BackColor = CouleurFondChamp
            End If
        Next

        ' Only combo boxes and text boxes inside GroupClasseur are recoloured. Labels or check
        ' boxes inside it keep their colours and are not given the title colour.
        For Each box As Control In GroupClasseur.Controls
            ' Same field colours as for the form's direct children.
            If TypeOf box Is ComboBox Or TypeOf box Is TextBox Then
                box.ForeColor = CouleurTexteChamp
                box.BackColor = CouleurFondChamp
            End If
        Next

        ' This runs after the loops on purpose. If LabelAfficherTout is one of the form's direct
        ' labels, the loop has just given it the title colour, and this line overrides that with
        ' fixed colours.
        LabelAfficherTout.ForeColor = Color.DarkOliveGreen
        ' Fixed background for the label above; it does not change with the theme.
        LabelAfficherTout.BackColor = SystemColors.Menu

        ' This colours the group box itself; its child fields already received the field colours.
        GroupClasseur.BackColor = couleurFond

        'DataGridView
        MonnaieDataGridView.AlternatingRowsDefaultCellStyle.BackColor = couleurCellulemonnairefond1
        ' Alternating rows are the odd-indexed ones (1, 3, 5 and so on), so cell slot 1 colours
        ' the second, fourth and later rows.
        MonnaieDataGridView.AlternatingRowsDefaultCellStyle.ForeColor = couleurCellulemonnairetexte1

        ' Rows 0, 2, 4 and so on use these default row styles. The first visible row therefore
        ' shows cell slot 2's colours, not slot 1's.
        MonnaieDataGridView.RowsDefaultCellStyle.BackColor = couleurCellulemonnairefond2
        ' Text colour for the even-indexed rows.
        MonnaieDataGridView.RowsDefaultCellStyle.ForeColor = couleurCellulemonnairetexte2

        ' Colour of the lines between cells.
        MonnaieDataGridView.GridColor = CouleurGrille

        ' This comes after the field loops. If this text box is a direct child or a child of
        ' GroupClasseur, its field background is overwritten with white, while its ForeColor keeps
        ' the theme's field text colour.
        TextBoxCollecCourante.BackColor = Color.White 'Collecs en cours

        ' The status bar stays white in every theme, including the dark Case Else style.
        StatusStrip1.BackColor = Color.White 'Barre de Status


        'Couleur de sélection des cellules
        MonnaieDataGridView.DefaultCellStyle.SelectionBackColor = couleurCollectionnee


    End Sub

End Class
