Imports System.Drawing.Drawing2D
Imports System.Drawing.Printing
Imports LorlaZo.Mod_Declarations
Imports System.Windows.Forms

''' <summary>
''' Holds a calculation report as pages of text lines, each of which may carry backslash tags, and
''' lays them out on screen, on a printer or as plain text. Callers first call SautePage, then add
''' lines with AddLigneInRapport or SauteLigne; lines always go to the last page created.
''' InitialisationAffichage must run once before DrawPage, because it builds the fonts, pens and
''' scale factors that drawing uses. DrawPage draws the page frame and then passes each line to
''' DrawLigne, which reads tags one at a time and moves the shared pen position XPen/YPen; table and
''' drawing tags read their following lines by moving the shared cursor iLigne forward. EcrireNote
''' takes the same path through EcrireLigne to make the text export. Bold, italic, symbol, underline
''' and subscript flags live in fields, so a tag stays in effect across later lines, cells and pages
''' until another tag changes it.
''' </summary>
Public Class Cls_Rapport
    Implements IDisposable

    ''' <summary>
    ''' Chosen by the \+, \- and \= tags and read by GetMyPolice: Exposant raises the text, Indice
    ''' lowers it, and both make the font 2 points smaller; Normal keeps the base size with no
    ''' offset.
    ''' </summary>
    Public Enum Enu_StatutPolice
        Exposant = 0
        Indice = 1
        Normal = 2
    End Enum

    Private MyFamily As FontFamily
    Private MyFamilySymb As FontFamily
    ''' <summary>
    ''' Rebuilt by GetMyPolice every time a piece of text is drawn or measured, from the style
    ''' flags, lSymbol, StatutPolice and the scale factors.
    ''' </summary>
    Private PoliceEnCours As Font
    Private StyleEnCours As FontStyle
    ''' <summary>
    ''' DataBordure, DataMargeL and DataMargeR are percentages of the page width as given to the
    ''' constructor; BORDURE, MARGEL and MARGER hold them converted to drawing units in GetBordure
    ''' and DrawPage.
    ''' </summary>
    Private DataBordure As Single
    Private DataMargeL As Integer
    Private DataMargeR As Integer
    Private BORDURE As Single
    Private MARGEL As Single
    Private MARGER As Single
    ''' <summary>
    ''' Character that starts every tag in a report line; DrawLigne, EcrireLigne, EcrireCellule and
    ''' LongueurCellule all split lines at its first occurrence.
    ''' </summary>
    Private AntiSlash As Char = "\"

    ''' <summary>
    ''' Set only by InitialisationAffichage, so Dispose releases the pens, fonts and brushes only
    ''' after they have been created.
    ''' </summary>
    Private lInitEdition As Boolean = False

    ''' <summary>
    ''' These formatting flags are shared by all lines and cells; a tag only switches one on or off,
    ''' and \N or \n clears symbol, bold and italic but leaves underline and StatutPolice as they
    ''' are.
    ''' </summary>
    Private StatutPolice As Enu_StatutPolice = Enu_StatutPolice.Normal
    Private lSymbol As Boolean = False
    Private lGras As Boolean = False
    Private lItalic As Boolean = False
    Private lSouligne As Boolean = False
    Private MyPolice As String = "Arial"
    Private PoliceEnCoursName As String = "Arial"
    Private TaillePolice As Single = 10

    ''' <summary>
    ''' Page index mapped to that page's raw lines; keys run from 0 to nbPages - 1 with no gaps,
    ''' because SautePage always uses nbPages as the new key.
    ''' </summary>
    Private MyPages As New Dictionary(Of Int32, List(Of String))

    Private nbPagesSommaire As Integer
    ''' <summary>
    ''' Number of pages created so far; every added line goes to page nbPages - 1.
    ''' </summary>
    Private nbPages As Int32
    ''' <summary>
    ''' Current pen position in page units; DrawPage resets XPen to the left margin at each new
    ''' line, and the drawing helpers push both values forward as they draw.
    ''' </summary>
    Private XPen, YPen As Single

    ''' <summary>
    ''' Scale from page units to device units: DrawPage sets it to 1 on the first page and, when
    ''' printing, GetHardMargins replaces it with printable width divided by page width.
    ''' </summary>
    Private kECH As Single = 1
    ''' <summary>
    ''' Height of the line being drawn: reset to 0 when a line starts, raised by GetMyPolice to the
    ''' tallest font used, or set directly by titles, legends and images; DrawPage then moves YPen
    ''' down by HLigne + HInterLigne.
    ''' </summary>
    Private HLigne As Single = 0
    ''' <summary>
    ''' Font scale set in InitialisationAffichage so that text keeps the same proportion of the page
    ''' width on every device; every font size in the report is multiplied by it.
    ''' </summary>
    Private kFont As Single = 1
    Private HInterLigne As Single
    Private HIndiceExposant As Single
    Private YDecal As Single = 0
    ''' <summary>
    ''' Y position saved by the \BAL tag; \RBA moves YPen back to it, and \IMF draws a floating
    ''' image starting there so the image sits beside the text that follows \BAL.
    ''' </summary>
    Private YBalise As Single = 0
    Private HReference As Single = 0
    ''' <summary>
    ''' False after a \NOS tag; DrawPage then keeps XPen and YPen so the next stored line continues
    ''' on the same baseline.
    ''' </summary>
    Private lRetourCharriot As Boolean
    ''' <summary>
    ''' Unprintable margins read from the printer Graphics in GetHardMargins; the bottom one uses a
    ''' page height of 1.4142857 times the width.
    ''' </summary>
    Private HardMarginLeft As Single
    Private HardMarginRight As Single
    Private HardMarginTop As Single
    Private HardMarginBot As Single
    Private OffSetX As Single

    Public PoliceEnTete As Font
    Private TailleEntete As Single
    Private TaillePied As Single
    Private TailleLogo As Size
    Private Const iEpCadre As Integer = 2
    Private Const iEpTrait As Integer = 1
    Private MyPenCadre, MyPenTrait As Pen
    Dim LogoACB As Image = Image.FromFile(CheminLocal(RepACB.BimTemp & "\ACB Plus.bmp"))
    Public EntetePrincipal As String
    Public EnteteSecond As String
    Private PoliceVersion As Font
    ''' <summary>
    ''' Six rows of label (column 0) and value (column 1) printed in the cover-page block; the row 5
    ''' value is shortened until it fits the space left.
    ''' </summary>
    Public EtiquetteLigne(,) As String = New String(5, 1) {}

    ''' <summary>
    ''' Title styles indexed by level minus one (W01 to W03); PosTitre holds each level's left edge
    ''' as a percentage of page width, and only level 1 gets the underline pen.
    ''' </summary>
    Private PoliceTitre() As Font = New Font(2) {}
    Private BrushTitre() As Brush = New Brush(2) {}
    Private PosTitre() As Int32 = New Int32(2) {}
    Private PenTitre() As Pen = New Pen(0) {}
    Private PoliceLegende As Font
    ''' <summary>
    ''' Cursor shared by the page loops and the table routines: DrawTableau and EcrireTableau move
    ''' iLigne past the rows they read, so the calling loop goes on after the table.
    ''' </summary>
    Private iLigne As Integer
    Private iPageEnCours As Integer
    Private ColorCellFond As Color = Color.LightGray
    ''' <summary>
    ''' Height of "H" in the 9-point report font, passed to the beam and section drawings as their
    ''' reference text height.
    ''' </summary>
    Private hTextRef As Single
    Private DateEdit As String
    Public FootNote As String
    ''' <summary>
    ''' When True, page 0 is drawn as a cover page: the text starts a third of the way down and the
    ''' header band is replaced by the label block and a large logo.
    ''' </summary>
    Public lPageGarde As Boolean = False

    ''' <summary>
    ''' Stores the font name used for every font the class creates, and the border and margins as
    ''' percentages of page width. Font families that cannot be created fall back to the generic
    ''' sans-serif family. The three ClePos entries are the alignment keywords that DrawCellule and
    ''' EcrireCellule compare against a cell's alignment field.
    ''' </summary>
    Sub New(Police As String, Bordure As Single, MargeGauche As Integer, MargeDroite As Integer)
        Try
            MyFamily = New FontFamily(Police)
        Catch ex As Exception
            MyFamily = FontFamily.GenericSansSerif
        End Try
        Try
            MyFamilySymb = New FontFamily("Symbol")
        Catch ex As Exception
            MyFamilySymb = FontFamily.GenericSansSerif
        End Try
        MyPages.Clear()
        nbPages = 0
        DataBordure = Bordure
        DataMargeL = MargeGauche
        DataMargeR = MargeDroite
        MyPolice = Police
        ClePos(PositionTexteInCell.Centre) = "CENTRE"
        ClePos(PositionTexteInCell.Droite) = "DROITE"
        ClePos(PositionTexteInCell.Gauche) = "GAUCHE"

    End Sub
    ''' <summary>
    ''' Releases the logo and the current font, and the objects built by InitialisationAffichage
    ''' only if the report was prepared for display.
    ''' </summary>
    Sub Dispose() Implements IDisposable.Dispose
        If lInitEdition Then
            MyPenCadre.Dispose()
            MyPenTrait.Dispose()
            PoliceEnTete.Dispose()
            PoliceTitre(0).Dispose()
            PoliceTitre(1).Dispose()
            PoliceTitre(2).Dispose()
            BrushTitre(0).Dispose()
            BrushTitre(1).Dispose()
            BrushTitre(2).Dispose()
            PenTitre(0).Dispose()
            PoliceVersion.Dispose()
            PoliceLegende.Dispose()
        End If
        LogoACB.Dispose()
        If PoliceEnCours IsNot Nothing Then PoliceEnCours.Dispose()
    End Sub

    ''' <summary>
    ''' Number of pages in the dictionary; DrawBackGround prints it as the total in the "n / total"
    ''' footer.
    ''' </summary>
    ReadOnly Property NombrePages As Integer
        Get
            NombrePages = MyPages.Count
        End Get
    End Property

    ''' <summary>
    ''' Adds an empty page under key nbPages and then increments nbPages, so lines added next go to
    ''' this page. Example: after two calls the keys are 0 and 1, nbPages is 2, and lines go to page
    ''' 1.
    ''' </summary>
    Sub SautePage()
        MyPages.Add(nbPages, New List(Of String))
        nbPages += 1
    End Sub

    ''' <summary>
    ''' Ajoute une ligne vide à la page en cours
    ''' </summary>
    ''' <remarks></remarks>
    Sub SauteLigne()
        ' Precondition: SautePage must have been called, since with nbPages = 0 the key -1 does
        ' not exist and the dictionary indexer throws KeyNotFoundException.
        MyPages(nbPages - 1).Add("")
    End Sub

    ''' <summary>
    ''' Ajoute la ligne du texte à la page en cours
    ''' </summary>
    ''' <param name="Ligne"></param>
    ''' <remarks></remarks>
    Sub AddLigneInRapport(Ligne As String)
        ' The line is kept as it is; its tags are read only at draw or export time, so its final
        ' look depends on the formatting flags left by the lines before it.
        MyPages(nbPages - 1).Add(Ligne)
    End Sub

    ''' <summary>
    ''' VisibleClipBounds is the printable area, so left and top margins are its offsets and the
    ''' right and bottom margins are what remains of the page width and of a height of 1.4142857 ×
    ''' sWi. kECH scales the whole page to the printable width; for example, sWi = 850 and a clip
    ''' width of 800 give kECH ≈ 0.941.
    ''' </summary>
    Private Sub GetHardMargins(ByRef MyGr As Graphics, sWi As Single)

        HardMarginLeft = MyGr.VisibleClipBounds.Left
        HardMarginRight = sWi - MyGr.VisibleClipBounds.Left - MyGr.VisibleClipBounds.Width
        HardMarginTop = MyGr.VisibleClipBounds.Top
        HardMarginBot = 1.4142857F * sWi - MyGr.VisibleClipBounds.Top - MyGr.VisibleClipBounds.Height
        OffSetX = (HardMarginRight - HardMarginLeft) / 2

        kECH = MyGr.VisibleClipBounds.Width / sWi
    End Sub

    ''' <summary>
    ''' Turns the border percentage into page units; for example, DataBordure = 2 and sWi = 800 give
    ''' BORDURE = 16.
    ''' </summary>
    Private Sub GetBordure(ByRef MyGr As Graphics, sWi As Single, lImprimante As Boolean)
        BORDURE = sWi * DataBordure / 100.0F
    End Sub

    ''' <summary>
    ''' Must run once before DrawPage. kFont is set from the width of a fixed sample sentence in the
    ''' 9-point report font divided by sWi, so that at size 9 × kFont the sentence covers about
    ''' 0.2721898 of the page width on any device. Example: a 250-unit-wide sentence on an 850-unit
    ''' page gives a ratio of 0.294 and kFont ≈ 0.925.
    ''' </summary>
    Sub InitialisationAffichage(MyGr As Graphics, sWi As Single)
        kFont = MyGr.MeasureString("in principio creavit Deus caelum et terram", New Font(MyPolice, 9)).Width / sWi
        hTextRef = MyGr.MeasureString("H", New Font(MyPolice, 9)).Height
        kFont = 0.2721898 / kFont

        PoliceEnTete = New Font(MyPolice, kFont * 9)
        ' Header band is five header-font lines high, footer band two, and the software logo
        ' three, with the logo width following the bitmap's aspect ratio.
        TailleEntete = PoliceEnTete.GetHeight * 5
        TaillePied = PoliceEnTete.GetHeight * 2
        TailleLogo.Height = PoliceEnTete.GetHeight * 3
        TailleLogo.Width = TailleLogo.Height * LogoACB.Width / LogoACB.Height
        PoliceVersion = New Font(MyPolice, kFont * 10, FontStyle.Bold Or FontStyle.Italic)

        MyPenCadre = New Pen(Color.Black, iEpCadre)
        MyPenTrait = New Pen(Color.Black, iEpTrait)
        ' Set here, after the pens are created, so Dispose knows these objects exist.
        lInitEdition = True

        PoliceTitre(0) = New Font(MyPolice, kFont * 12, FontStyle.Bold)
        PoliceTitre(1) = New Font(MyPolice, kFont * 11, FontStyle.Bold Or FontStyle.Italic)
        PoliceTitre(2) = New Font(MyPolice, kFont * 10, FontStyle.Bold Or FontStyle.Italic)

        BrushTitre(0) = New SolidBrush(PurpleAM)
        BrushTitre(1) = New SolidBrush(PurpleAM)
        BrushTitre(2) = New SolidBrush(BlueAM)

        ' Left edges of title levels 1 to 3 as percentages of page width; the TW tags in DrawLigne
        ' indent 5 percent further than the matching level.
        PosTitre(0) = 5
        PosTitre(1) = 8
        PosTitre(2) = 11

        PenTitre(0) = New Pen(PurpleAM, 2)

        PoliceLegende = New Font(MyPolice, kFont * 9, FontStyle.Italic)
        TaillePoliceLegendeNDC = kFont * 9

        ' All vertical spacing derives from the header font's line height: the
        ' subscript/superscript step is a tenth of it and the gap between lines a fifth.
        HReference = PoliceEnTete.GetHeight
        HIndiceExposant = HReference / 10
        HInterLigne = HReference / 5


        ' Print date as dd/mm/yyyy, with day and month padded to two digits, taken from the local
        ' clock when display is initialised.
        DateEdit = Format(My.Computer.Clock.LocalTime.Date.Day, "00") & "/" & Format(My.Computer.Clock.LocalTime.Date.Month, "00") & "/" & My.Computer.Clock.LocalTime.Date.Year.ToString

    End Sub

    ''' <summary>
    ''' Empties the report; nbPages returns to 0 so the next SautePage creates page 0 again.
    ''' </summary>
    Sub Clear()

        MyPages.Clear()
        nbPages = 0

    End Sub

    ''' <summary>
    ''' Plain-text export: walks every page using the shared cursor rather than a local loop
    ''' variable, because EcrireTableau moves iLigne itself when it reads a table. Each stored line
    ''' starts a new output line, and empty stored lines are dropped by EcrireLigne.
    ''' </summary>
    Sub EcrireNote(ByRef Lines As List(Of String))

        For iPageEnCours = 0 To MyPages.Count - 1
            iLigne = 0
            While iLigne < MyPages(iPageEnCours).Count
                EcrireLigne(MyPages(iPageEnCours)(iLigne), True, Lines)
                iLigne += 1
            End While
        Next


    End Sub

    ''' <summary>
    ''' Text form of a table started by \TAB: indents with iPos + 1 spaces and reads lines until one
    ''' starting with \ETA. Each LTAB row line gives the cell count in field 2; a BSUP flag in
    ''' fields 6 onward adds a dashed rule of field 5 + 1 dashes. Then a new output line is started
    ''' and each following cell line appends its text to it. Example: iPos = 3 gives a 4-space
    ''' indent.
    ''' </summary>
    Private Sub EcrireTableau(ByRef Lines As List(Of String), iPos As Integer)

        Dim TabCol() As String
        Dim nbCol As Integer
        Dim Cel As Integer
        Dim lTab As Boolean
        Dim iCell As Integer
        Dim L2 As String
        Dim Ajoute As String = ""

        For i = 0 To iPos
            Ajoute += " "
        Next

        lTab = True
        While lTab
            iLigne += 1
            ' The end test runs before the row is parsed, so the \ETA line is never read as a row;
            ' iLigne is left on it, and the caller's own increment then skips it.
            lTab = Not (MyPages(iPageEnCours)(iLigne).Trim.ToUpper.Substring(0, 4) = "\ETA")
            If lTab Then
                DecomposeLine(MyPages(iPageEnCours)(iLigne).Trim.ToUpper, MyConst.SEPARATEURS_1, TabCol, nbCol)
                ' Fields are read from index 1, the same way every loop over 1 to nbCol reads
                ' them; lines whose first field is not LTAB are skipped.
                If nbCol > 0 AndAlso TabCol(1).Substring(0, 4) = "LTAB" Then
                    Cel = CInt(TabCol(2))
                    If nbCol > 3 Then
                        iCell = CInt(TabCol(5))
                        For Col = 6 To nbCol
                            Select Case TabCol(Col).ToUpper.Substring(0, 4)
                                Case "BSUP"
                                    L2 = Ajoute
                                    For L = 0 To iCell
                                        L2 += "-"
                                    Next
                                    Lines.Add(L2)
                                Case "BINF"
                            End Select
                        Next
                    End If
                    ' Starts the output line for this row, which each EcrireCellule call extends
                    ' through Lines(Lines.Count - 1).
                    Lines.Add(Ajoute)
                    For Inc = 1 To Cel
                        iLigne += 1
                        EcrireCellule(Lines)
                    Next
                End If
            End If
        End While



    End Sub

    ''' <summary>
    ''' Text form of one cell line. Field 2 is the cell width in characters, and field 3 is a border
    ''' bitmask (8 bottom, 4 right, 2 top, 1 left) of which only left and right count here, as "|"
    ''' characters. The content is the text after the first colon. Example: width 10, mask 5 and
    ''' content "abc" give "|abc", seven spaces and "|".
    ''' </summary>
    Private Sub EcrireCellule(ByRef Lines As List(Of String))

        Dim PosCell As Single
        Dim LargeurCell As Single
        Dim Contenu As String
        Dim TabCol() As String
        Dim nbCol As Integer
        Dim lGauche, lDroite As Boolean

        Dim Ligne As String
        Dim x, y, hTexte As Single
        Dim Pos As Integer

        DecomposeLine(MyPages(iPageEnCours)(iLigne).Trim, MyConst.SEPARATEURS_1, TabCol, nbCol)
        If nbCol < 4 Then Exit Sub

        PosCell = Val(TabCol(2))
        LargeurCell = CInt(TabCol(3))
        lGauche = False : lDroite = False

        ' Removes the mask bits from the highest down, so each test sees only the lower bits; the
        ' bottom and top bits are dropped because a text line cannot show them.
        If LargeurCell >= 8 Then LargeurCell -= 8
        If LargeurCell >= 4 Then LargeurCell -= 4 : lDroite = True
        If LargeurCell >= 2 Then LargeurCell -= 2
        If LargeurCell >= 1 Then lGauche = True

        If nbCol <= 4 Then Exit Sub
        ' Only the first colon separates the fields from the content, so colons inside the content
        ' are kept.
        Pos = MyPages(iPageEnCours)(iLigne).Trim.IndexOf(":")
        Contenu = MyPages(iPageEnCours)(iLigne).Trim.Substring(Pos + 1).Trim
        ' on commence par traiter la position de la cellule
        Dim LargeurTexte As Integer

        LargeurTexte = CleanCellule(Contenu).Length
        Select Case TabCol(4)
            Case ClePos(PositionTexteInCell.Centre)
                x = XPen + (PosCell - LargeurTexte) / 2
                y = YPen + (HLigne - hTexte) / 2
            Case ClePos(PositionTexteInCell.Droite)
                x = XPen + PosCell - LargeurTexte - hTexte / 4
                y = YPen + (HLigne - hTexte) / 2
            Case ClePos(PositionTexteInCell.Gauche)
                x = XPen + hTexte / 2
                y = YPen + (HLigne - hTexte) / 2
        End Select
        If lGauche Then
            Ligne = "|"
        Else
            Ligne = " "
        End If

        ' Tags are removed before output, and the padding count below uses the length of the
        ' content without its tags.
        Ligne &= CleanCellule(Contenu)

        ' Pads up to the cell width; when the content is as long as the cell or longer, the loop
        ' does not run and no padding is added.
        For Pos = 1 To PosCell - LargeurTexte
            Ligne &= " "
        Next
        If lDroite Then
            Ligne &= "|"
        Else
            Ligne &= " "
        End If
        Lines(Lines.Count - 1) &= Ligne
    End Sub

    ''' <summary>
    ''' Text counterpart of DrawLigne. Any text before the first backslash is output, the tag after
    ''' it is read, and the rest of the line is handled by a recursive call with lNewLine False so
    ''' it joins the same output line. An empty string returns without adding anything, so blank
    ''' lines from SauteLigne leave no trace in the export.
    ''' </summary>
    Private Sub EcrireLigne(LigneNote As String, lNewLine As Boolean, ByRef Lines As List(Of String))

        Dim LongueurLigne As Integer
        Dim Balise As String
        Dim iAntislash As Integer
        Dim PosBalises As Integer

        LongueurLigne = LigneNote.Length
        If LigneNote = "" Then Exit Sub
        HLigne = 0
        ' on récupère l'éventuelle balise et la position
        ' de la balise pour connaître la portion utile
        ' de la ligne
        iAntislash = LigneNote.IndexOf(AntiSlash)
        ' No tag left: the text starts a new output line or is appended to the last one, depending
        ' on lNewLine.
        If iAntislash = -1 Then
            If lNewLine Then
                Lines.Add(LigneNote)
            Else
                Lines(Lines.Count - 1) &= LigneNote
            End If
            Exit Sub
        End If

        If iAntislash > 0 Then
            ' on commence par écrire la première bribe
            EcrireLigne(LigneNote.Substring(0, iAntislash), lNewLine, Lines)
            ' la ligne a été imprimée, elle ne l'est plus lors
            ' du traitement "normal"
            ' Remarque : une instruction \voici\ligne071\ sera mal interprétée
            ' La parade consiste à placer un \n\ vide au début de la ligne
            lNewLine = False
        End If
        ' ensuite, on regarde la balise après l'antislash
        Balise = LigneNote.Substring(iAntislash + 1, Math.Min(3, LongueurLigne - iAntislash - 1)).ToUpper

        Dim lOK As Boolean
        Dim Longueur As Integer
        Dim LigneComposee As String
        Dim sTampCol As String

        ' Three-letter tags are tried first. PosBalises is how many characters after the backslash
        ' are skipped before the remainder is handled. Example: "\NOS\Gtext" skips "NOS", the
        ' remainder "\Gtext" falls into the one-letter case, and only "text" is output.
        Select Case Balise
            Case "NOS"
                lRetourCharriot = False
                lOK = True
                PosBalises = 3
            Case "TAB"
                ' on dessine le tableau jusqu'à la balise \ETA\
                lOK = False
                PosBalises = 3
                ' The number after the last space of the line is the indent; EcrireTableau then
                ' reads every row up to the \ETA line.
                EcrireTableau(Lines, CInt(LigneNote.Trim.Substring(LigneNote.Trim.LastIndexOf(" ") + 1)))
            Case "SOM" ' cas d'un sommaire
                lOK = True
                PosBalises = 3
            Case "ETA"
                lOK = False
                PosBalises = 3
                ' cas d'une fin de tableau
            Case "LUW" ' cas de la largeur type LWO
                lOK = False
                PosBalises = 3
            ' \BAL and \RBA only save and restore YPen; the export ignores vertical position, so
            ' they output nothing.
            Case "BAL"
                lOK = False
                YBalise = YPen
            Case "RBA"
                lOK = False
                YPen = YBalise
            ' Image tags, plain and floating, leave no text in the export.
            Case "IMG"
                lOK = False
            Case "IMF" ' cas d'une image flottante
                lOK = False
            ' Title tags: the text after the backslash and the three tag letters is output, with
            ' W01 to W03 titles in capitals, and lNewLine is then cleared so nothing else starts a
            ' new line.
            Case "TI0", "TI1"
                ' cas d'un titre
                lOK = False
                EcrireLigne(LigneNote.Substring(iAntislash + 4), lNewLine, Lines)
                lNewLine = False
            Case "W01", "W02", "W03"
                ' cas d'un titre
                lOK = False
                EcrireLigne(LigneNote.Substring(iAntislash + 4).ToUpper, lNewLine, Lines)
                lNewLine = False
            ' Tab tags indent with two spaces per level before the rest of the line; for example,
            ' TW2 gives four spaces.
            Case "TW1", "TW2", "TW3"
                ' cas d'un mode par tabulations dans le rapport
                LigneComposee = ""
                For Longueur = 1 To CInt(Balise.Substring(2))
                    LigneComposee += "  "
                Next
                EcrireLigne(LigneComposee, lNewLine, Lines)
                lNewLine = False
                lOK = True
                PosBalises = 3
            ' One-letter tags: only the letter is skipped by default, so style tags such as \G
            ' disappear from the text. \T outputs three spaces and skips its two-digit argument,
            ' and \L drops the whole legend.
            Case Else
                Balise = LigneNote.Substring(iAntislash + 1, 1)
                lOK = True
                ' si le rapport est justifié à droite ou centré, la première balise est \Pxx\
                ' ou \Cxx\
                PosBalises = 1
                Select Case Balise
                    Case "T"
                        lOK = True
                        PosBalises = 3
                        sTampCol = "   "
                        EcrireLigne(sTampCol, lNewLine, Lines)
                        lNewLine = False
                    Case "C", "Z"
                        PosBalises = 3
                    Case "L"
                        lOK = False
                End Select
        End Select

        If lOK Then EcrireLigne(LigneNote.Substring(iAntislash + 1 + PosBalises), lNewLine, Lines)
    End Sub

    ''' <summary>
    ''' Removes every backslash together with the character after it, which covers the one-letter
    ''' cell tags; for example, "a\Gb" becomes "ab".
    ''' </summary>
    Private Function CleanCellule(Chaine As String) As String
        Dim Scan As Integer
        CleanCellule = ""
        Scan = 0
        While Not Scan >= Chaine.Length
            If Chaine(Scan) = "\" Then
                Scan += 2
            Else
                CleanCellule &= Chaine(Scan)
                Scan += 1
            End If
        End While

    End Function

    ''' <summary>
    ''' Draws page indPage and then, through recursive calls, nbPageAffiche - 1 following pages
    ''' stacked downward, each offset by a page height of sWi × 1.4142857 and marked by a separator
    ''' line. Only the outer call has lFirst True, so scale and border are computed once for the
    ''' whole set. GetMyPolice runs first because DrawBackGround reads PoliceEnCours.Size to size
    ''' the logos.
    ''' </summary>
    Sub DrawPage(indPage As Integer, nbPageAffiche As Integer, ByRef MyGr As Graphics, ByRef MyBrush As Brush, lImprimante As Boolean, lFirst As Boolean, sWi As Single, sHI As Single, YTop As Single)

        GetMyPolice()
        If lFirst Then
            ' Screen drawing uses a scale of 1; when printing, GetHardMargins replaces it straight
            ' away.
            kECH = 1
            If lImprimante Then
                GetHardMargins(MyGr, sWi)
            End If
            GetBordure(MyGr, sWi, lImprimante)
        End If

        DrawBackGround(MyGr, sWi, YTop, indPage)
        iPageEnCours = indPage

        ' Margins are rounded to whole units; for example, sWi = 800 and DataMargeL = 8 give
        ' MARGEL = 64.
        MARGEL = CInt(sWi * DataMargeL / 100.0F)
        MARGER = CInt(sWi * DataMargeR / 100.0F)

        ' A cover page starts its text a third of the way down the page; other pages start below
        ' the border, a gap equal to the left margin, and the header band.
        If lPageGarde And indPage = 0 Then
            YPen = YTop + (sWi * 1.4142857F) / 3
        Else
            YPen = YTop + BORDURE + MARGEL + TailleEntete
        End If

        iLigne = 0
        lRetourCharriot = True

        ' The condition reads the shared iLigne, because DrawLigne moves it forward when it draws
        ' a table.
        While (iLigne < MyPages(indPage).Count)
            ' When the previous line ended with lRetourCharriot False (a \NOS tag), XPen is kept
            ' and the flag is set back to True, so only the next line joins the current baseline.
            If lRetourCharriot Then
                XPen = MARGEL
            Else
                lRetourCharriot = True
            End If
            DrawLigne(MyPages(indPage)(iLigne), MyGr, MyBrush, lImprimante, sWi, sHI)
            ' YPen moves down only when no \NOS appeared in the line, so a \NOS line and the line
            ' after it share one baseline.
            If lRetourCharriot Then
                YPen += HLigne + HInterLigne
            End If
            iLigne += 1
        End While
        ' Extra pages are drawn with nbPageAffiche = 1, so each recursive call draws exactly one
        ' page, and pages beyond the last one are skipped.
        If nbPageAffiche > 1 Then
            For Supp = 1 To nbPageAffiche - 1
                If indPage + Supp < MyPages.Count Then
                    DrawPage(indPage + Supp, 1, MyGr, MyBrush, lImprimante, False, sWi, sHI, (YTop + sWi * 1.4142857F * Supp))
                    DrawSeparePages(MyGr, MyBrush, lImprimante, sWi, (YTop + sWi * 1.4142857F * Supp))
                End If
            Next Supp
        End If
    End Sub

    ''' <summary>
    ''' Draws everything on a page apart from its lines: the outer frame; on normal pages a header
    ''' band with the software logo, two header strings and an optional customer logo; on the cover
    ''' page a label block and a large logo; and on every page a footer with the date, the foot note
    ''' and the page number.
    ''' </summary>
    Private Sub DrawBackGround(ByRef MyGr As Graphics, sWi As Single, YTop As Single, indPage As Integer)

        Dim lLogoCustom As Boolean
        Dim YBase, XBase, XBaseL, YBaseL, XBase2, YBase2 As Single
        Dim hch As Single

        ' A customer logo is drawn only when the option is on and its file exists.
        lLogoCustom = InfoACB.lAddCustomLogo And IO.File.Exists(FileACB.LogoNdC)

        ' on dessine le fond et la bordure
        MyGr.DrawRectangle(MyPenCadre, kECH * BORDURE, kECH * (BORDURE + YTop), kECH * (sWi - 2 * BORDURE), _
                           kECH * (1.4142857F * sWi - 2 * BORDURE))

        If Not (lPageGarde And indPage = 0) Then
            ' Dessin de l'entete: ------------------------------------
            ' on place le logo
            hch = (TailleEntete - TailleLogo.Height) / 2
            ' hch is the spare height of the header band around the logo; the logo and the header
            ' strings are placed relative to it.
            YBaseL = kECH * (BORDURE + YTop + hch / 2)
            DrawLogoLogiciel(MyGr, True, PoliceEnCours.Size * 2, PoliceEnCours.Size, _
                             kECH * (BORDURE + hch + TailleLogo.Width / 2), YBaseL, _
                             HorizontalAlignment.Center)

            YBaseL = kECH * (BORDURE + TailleEntete + YTop)
            MyGr.DrawLine(MyPenTrait, kECH * BORDURE, YBaseL, kECH * (sWi - BORDURE), YBaseL)

            ' on dessine le premier troncon de ligne verticale
            XBase = kECH * (TailleLogo.Width + BORDURE + 2 * hch)
            MyGr.DrawLine(MyPenTrait, XBase, kECH * (BORDURE + YTop), XBase, kECH * (BORDURE + YTop + TailleEntete))
            XBase += kECH * hch

            ' on écrit la version
            YBase = kECH * (BORDURE + hch / 2 + YTop)
            MyGr.DrawString(EntetePrincipal, PoliceVersion, Brushes.Black, XBase, YBase)
            YBase2 = YBase + kECH * (hch / 2 + PoliceVersion.GetHeight)

            ' With a customer logo, the horizontal rule stops at the left edge of the logo's cell
            ' instead of running to the right border.
            If lLogoCustom Then
                ' on dessine le 1/2 troncon de ligne horizontale
                MyGr.DrawLine(MyPenTrait, XBase - kECH * hch, YBase2, kECH * (sWi - BORDURE - TailleLogo.Width - 2 * hch), YBase2)
            Else
                ' on dessine le 1/2 troncon de ligne horizontale
                MyGr.DrawLine(MyPenTrait, XBase - kECH * hch, YBase2, kECH * (sWi - BORDURE), YBase2)
            End If

            YBase = YBase2 + kECH * ((TailleEntete - hch) / 2 - PoliceVersion.GetHeight)
            MyGr.DrawString(EnteteSecond, PoliceVersion, Brushes.Black, XBase, YBase)

            If lLogoCustom Then
                ' on dessine le deuxième troncon de ligne verticale
                XBase = kECH * (sWi - BORDURE - TailleLogo.Width - 2 * hch)
                MyGr.DrawLine(MyPenTrait, XBase, kECH * (BORDURE + YTop), XBase, kECH * (BORDURE + YTop + TailleEntete))

                ' on place le logo du client
                Dim LogoCl As Image
                Dim FStream As IO.FileStream
                Dim wSizeP As Single
                Dim wSizeL As Single

                ' The stream is closed only after DrawImage, because an Image built from a stream
                ' needs that stream while it is in use.
                FStream = New IO.FileStream(FileACB.LogoNdC, IO.FileMode.Open)
                Using FStream
                    LogoCl = Image.FromStream(FStream)
                    Using LogoCl
                        ' Fits the logo in a box TailleLogo.Width - 2hch wide and TailleEntete - 2hch high
                        ' while keeping its aspect ratio. Example: a 100 × 60 box and a 400 × 200 logo
                        ' give width min(120, 100) = 100 and height min(60, 50) = 50.
                        wSizeP = Math.Min(TailleEntete - 2 * hch, LogoCl.Height / LogoCl.Width * (TailleLogo.Width - 2 * hch))
                        wSizeL = Math.Min(LogoCl.Width / LogoCl.Height * (TailleEntete - 2 * hch), TailleLogo.Width - 2 * hch)
                        XBaseL = kECH * (sWi - BORDURE - (TailleLogo.Width + wSizeL) / 2 - hch)
                        YBaseL = kECH * (BORDURE + YTop + (TailleEntete - wSizeP) / 2)
                        MyGr.DrawImage(LogoCl, XBaseL, YBaseL, kECH * wSizeL, kECH * wSizeP)
                    End Using
                    FStream.Close()
                End Using
            End If

        Else
            ' on dessine le pied de page avec les infos
            ' pertinentes
            YBase = kECH * (1.4142857F * sWi - BORDURE - 7 * TaillePied + YTop)
            MyGr.DrawLine(MyPenTrait, kECH * BORDURE, YBase, kECH * (sWi - BORDURE), YBase)

            XBase = kECH * (BORDURE + TaillePied / 4)
            Dim Longeur As Single

            ' The value column starts 1.1 times the widest label of rows 0 to 4 to the right of
            ' the label column, so all the colons line up.
            Longeur = MyGr.MeasureString(EtiquetteLigne(0, 0), PoliceEnTete).Width
            For iEtiquette As Integer = 1 To 4
                Longeur = Math.Max(Longeur, MyGr.MeasureString(EtiquetteLigne(iEtiquette, 0), PoliceEnTete).Width)
            Next
            XBase2 = XBase + 1.1 * Longeur

            For i As Integer = 0 To 4
                YBase2 = YBase + kECH * TaillePied / 4 + (i * TaillePied)
                MyGr.DrawString(EtiquetteLigne(i, 0), PoliceEnTete, Brushes.Black, XBase, YBase2)
                MyGr.DrawString(":  " & EtiquetteLigne(i, 1), PoliceEnTete, Brushes.Black, XBase2, YBase2)
            Next
            YBase2 = YBase + kECH * TaillePied / 4 + (5 * TaillePied)
            MyGr.DrawString(EtiquetteLigne(5, 0), PoliceEnTete, Brushes.Black, XBase, YBase2)
            ' le fichier a un nom qui est peut-être de longueur trop importante
            Dim sName As String
            Dim TailleMax As Single
            Dim TailleReelle As Single
            Dim lMore As Boolean
            Dim lDot As Boolean

            ' ReduitNomFichier is called until the name fits 95 percent of the space to the right
            ' of the value column, or until it returns lDot False, which ends the loop whatever
            ' the width.
            sName = EtiquetteLigne(5, 1)
            ' on teste si la longueur de nom excède celle qui est autorisée, et si c'est le cas,
            ' on réduit le nom du fichier
            TailleMax = (sWi - BORDURE - XBase2) * 0.95
            TailleReelle = MyGr.MeasureString(sName, PoliceEnTete).Width
            lMore = True
            While (TailleReelle > TailleMax) And lMore
                ReduitNomFichier(sName, lDot)
                TailleReelle = MyGr.MeasureString(sName, PoliceEnTete).Width
                lMore = lDot
            End While

            MyGr.DrawString(":  " & sName, PoliceEnTete, Brushes.Black, XBase2, YBase2)

            ' The large cover logo is centred horizontally and placed one eighth of the page
            ' height down.
            YBase = kECH * (YTop + sWi * 1.4142857F / 8)
            DrawLogoLogiciel(MyGr, False, PoliceEnCours.Size * 4, PoliceEnCours.Size * 2, sWi / 2, YBase, HorizontalAlignment.Center)
        End If

        ' The footer rule sits one footer height above the bottom border, and its texts sit a
        ' quarter footer height below it.
        YBase = kECH * (1.4142857F * sWi - BORDURE - TaillePied + YTop)
        MyGr.DrawLine(MyPenTrait, kECH * BORDURE, YBase, kECH * (sWi - BORDURE), YBase)

        ' la date de la dernière modification et la date d'impression avec éventuellement les noms du chantier et de l'utilisateur.
        YBase2 = YBase + kECH * TaillePied / 4
        XBase = kECH * (BORDURE + TaillePied / 4)
        MyGr.DrawString(DateEdit, PoliceEnTete, Brushes.Black, XBase, YBase2)

        ' Centres the foot note across the page width, measured from the border.
        XBase = kECH * (BORDURE + 0.5 * (sWi - MyGr.MeasureString(FootNote, PoliceEnTete).Width))
        MyGr.DrawString(FootNote, PoliceEnTete, Brushes.Black, XBase, YBase2)

        Dim PageEnd As String
        ' Page number as "n / total", right-aligned a quarter footer height inside the right
        ' border.
        PageEnd = CInt(indPage + 1) & " / " & NombrePages
        XBase = kECH * (sWi - BORDURE - TaillePied / 4) - MyGr.MeasureString(PageEnd, PoliceEnTete).Width
        MyGr.DrawString(PageEnd, PoliceEnTete, Brushes.Black, XBase, YBase2)

    End Sub

    ''' <summary>
    ''' Builds PoliceEnCours from the shared flags: bold is set first and italic and underline are
    ''' added to it, Symbol replaces the report font when lSymbol is on, and the size is kFont ×
    ''' kECH × (TaillePolice - 2 for subscript or superscript). Example: TaillePolice 10, kFont 0.9,
    ''' kECH 1 and Indice give 7.2 points, drawn HReference / 2 lower. HLigne keeps the tallest font
    ''' seen on the line.
    ''' </summary>
    Private Sub GetMyPolice()

        StyleEnCours = FontStyle.Regular
        If lGras Then StyleEnCours = FontStyle.Bold
        If lItalic Then StyleEnCours = StyleEnCours Or FontStyle.Italic
        If lSouligne Then StyleEnCours = StyleEnCours Or FontStyle.Underline

        If lSymbol Then
            PoliceEnCoursName = "Symbol"
        Else
            PoliceEnCoursName = MyPolice
        End If

        Dim sCalcul As Single

        Select Case StatutPolice
            Case Enu_StatutPolice.Exposant
                YDecal = -HIndiceExposant
                sCalcul = 2
            Case Enu_StatutPolice.Indice
                YDecal = 5 * HIndiceExposant
                sCalcul = 2
            Case Enu_StatutPolice.Normal
                YDecal = 0
                sCalcul = 0
        End Select

        Dim PoliceAncienne As Font = PoliceEnCours
        PoliceEnCours = New Font(PoliceEnCoursName, kFont * kECH * (TaillePolice - sCalcul), StyleEnCours)
        If PoliceAncienne IsNot Nothing Then PoliceAncienne.Dispose()

        HLigne = Math.Max(HLigne, PoliceEnCours.GetHeight)

    End Sub

    ''' <summary>
    ''' Grey rule across the full width between two stacked pages, with coordinates not scaled by
    ''' kECH.
    ''' </summary>
    Private Sub DrawSeparePages(MyGr As Graphics, myBrush As Brush, lImprimante As Boolean, sWi As Single, YSep As Single)

        Dim myPen As Pen

        myPen = New Pen(Color.DarkGray, 1)
        MyGr.DrawLine(myPen, 0, YSep, sWi, YSep)
        myPen.Dispose()

    End Sub

    ''' <summary>
    ''' Legend text in italic, centred on iCentre percent of the page width and drawn a quarter line
    ''' lower; HLigne is set to two legend lines so the text below leaves room for it.
    ''' </summary>
    Private Sub DrawLegende(Legende As String, ByRef MyGr As Graphics, iCentre As Integer, sWi As Single, myBrush As Brush)
        Dim PosX As Single
        PosX = (iCentre / 100) * sWi
        PosX -= MyGr.MeasureString(Legende, PoliceLegende).Width / 2
        HLigne = PoliceLegende.GetHeight * 2
        YPen += PoliceLegende.GetHeight * 0.25
        MyGr.DrawString(Legende, PoliceLegende, myBrush, PosX, YPen)

    End Sub

    ''' <summary>
    ''' Centred document title: level 0 in 20-point purple and level 1 in 16-point blue, both scaled
    ''' by kFont. The font and brush are made and disposed on each call, and HLigne becomes twice
    ''' the font height.
    ''' </summary>
    Private Sub DrawTitreDoc(ByRef Ligne As String, ByRef MyGr As Graphics, iTitre As Integer, sWi As Single)
        Dim xpos As Single
        Dim MyPolTitre As Font
        Dim MySolidBrush As SolidBrush
        Select Case iTitre
            Case 0
                MyPolTitre = New Font(MyPolice, kFont * 20, FontStyle.Bold)
                MySolidBrush = New SolidBrush(PurpleAM)
            Case 1
                MyPolTitre = New Font(MyPolice, kFont * 16, FontStyle.Bold)
                MySolidBrush = New SolidBrush(BlueAM)
        End Select
        xpos = sWi / 2 - MyGr.MeasureString(Ligne, MyPolTitre).Width / 2

        MyGr.DrawString(Ligne, MyPolTitre, MySolidBrush, xpos, YPen)
        HLigne = MyPolTitre.GetHeight * 2

        MyPolTitre.Dispose()
        MySolidBrush.Dispose()
    End Sub

    ''' <summary>
    ''' Section title of level 1 to 3, drawn from PosTitre percent of the page width; for example,
    ''' level 2 on an 800-unit page starts at 64. Level 1 is underlined from its start to the end of
    ''' the text minus half a space, 1.1 font heights below its top. HLigne becomes 1.5 font
    ''' heights.
    ''' </summary>
    Private Sub DrawTitre(ByRef Ligne As String, ByRef MyGr As Graphics, iTitre As Integer, sWi As Single)
        Dim xpos As Single
        xpos = PosTitre(iTitre - 1) / 100 * sWi

        MyGr.DrawString(Ligne, PoliceTitre(iTitre - 1), BrushTitre(iTitre - 1), xpos, YPen)
        If iTitre = 1 Then
            Dim Finpos, YPenTitre As Single
            Finpos = xpos + MyGr.MeasureString(Ligne, PoliceTitre(iTitre - 1)).Width - MyGr.MeasureString(" ", PoliceTitre(iTitre - 1)).Width / 2
            YPenTitre = YPen + 1.1 * PoliceTitre(iTitre - 1).GetHeight
            MyGr.DrawLine(PenTitre(iTitre - 1), xpos, YPenTitre, Finpos, YPenTitre)
        End If
        HLigne = PoliceTitre(iTitre - 1).GetHeight * 1.5
    End Sub

    ''' <summary>
    ''' Draws the figure described by an \IMG or \IMF line. Field 1 is the kind; fields 2, 3 and 4
    ''' are left edge, width and height as percentages of page width, with the height also
    ''' multiplied by 1.4142857 so it is relative to page height. Field 5 can ask for a frame.
    ''' Example: fields 10 and 80 on an 800-unit page give x = 80 and width 640. YPen then moves
    ''' below the figure.
    ''' </summary>
    Private Sub DrawDessin(ByRef MyGr As Graphics, Ligne As String, sWi As Single, sHI As Single)

        Dim Tab() As String
        Dim nbTab As Integer

        DecomposeLine(Ligne, MyConst.SEPARATEURS_NDC, Tab, nbTab)
        If nbTab < 4 Then Exit Sub

        Dim lProportionHauteur, lProportionLargeur As Boolean
        Dim WidthEC, HeightEC, xLeftEC As Single

        xLeftEC = CSng(Tab(2)) * kECH * sWi / 100
        WidthEC = CSng(Tab(3)) * kECH * sWi / 100
        HeightEC = CSng(Tab(4)) * kECH * sWi / 100 * 1.4142857F

        Dim ImgName As String
        Select Case Tab(1).ToUpper
            Case "IMAGE"
                Dim BitMapImg As Image

                ImgName = Tab(6).ToUpper
                ' le composant IMAGE concerne les entêtes d'appuis, de dalles et travures
                ' de bac.
                ' Les tables "DECOUPEHV?" concernent les mixtes
                Select Case ImgName
                    Case "TIESTRUT"
                        BitMapImg = Image.FromFile(CheminLocal(RepACB.BimTemp & "\ModeleBiellesTirants.jpg"))
                    Case "PLAIN"
                        BitMapImg = Image.FromFile(CheminLocal(RepACB.BimTemp & "\Section_Dalle_Pleine.jpg"))
                    Case "PLAINP"
                        BitMapImg = Image.FromFile(CheminLocal(RepACB.BimTemp & "\Section_Dalle_Predalle.jpg"))
                    Case "BACL"
                        BitMapImg = Image.FromFile(CheminLocal(RepACB.BimTemp & "\Section_Dalle_BacL.jpg"))
                    Case "BACPC"
                        BitMapImg = Image.FromFile(CheminLocal(RepACB.BimTemp & "\Section_Dalle_BacPC.jpg"))
                    Case "BACPNC"
                        BitMapImg = Image.FromFile(CheminLocal(RepACB.BimTemp & "\Section_Dalle_BacPNC.jpg"))
                End Select
                ' A left field of -1 centres the picture across the page; a width field other than
                ' -1 makes the height follow the width and the bitmap's aspect ratio, while -1
                ' draws the bitmap at its own pixel size. Example: width 640 and a 1200 × 600
                ' bitmap give height 320.
                lProportionHauteur = CSng(Tab(2)) = -1
                lProportionLargeur = Not (CSng(Tab(3)) = -1)
                If lProportionLargeur Then
                    HeightEC = WidthEC * BitMapImg.Height / BitMapImg.Width
                Else
                    HeightEC = BitMapImg.Height
                    WidthEC = BitMapImg.Width
                End If
                If lProportionHauteur Then
                    xLeftEC = (kECH * sWi - WidthEC) / 2
                End If
                MyGr.DrawImage(BitMapImg, xLeftEC, YPen, WidthEC, HeightEC)
                BitMapImg.Dispose()
            Case "DECOUPEHV01", "DECOUPEHV02", "DECOUPEHV03"
                Dim iNum As Integer
                Dim BitMapImg As Image

                ' The last character of the kind name picks which of the three bitmaps is loaded.
                iNum = CInt(Tab(1).Substring(Tab(1).Length - 1))
                BitMapImg = Image.FromFile(CheminLocal(RepACB.BimTemp & "\DecoupeHV0" & Format(iNum, "0") & ".jpg"))
                HeightEC = WidthEC * BitMapImg.Height / BitMapImg.Width
                MyGr.DrawImage(BitMapImg, xLeftEC, YPen, WidthEC, HeightEC)
                BitMapImg.Dispose()
            Case "FILLEDDRAW"
                ' The beam drawings all take the current beam, tabPoutres(iPoutreEnCours), and
                ' draw it in the box computed above, starting at YPen.
                ImageBeamFilledDraw(MyGr, tabPoutres(iPoutreEnCours), xLeftEC, YPen, WidthEC, HeightEC)
            Case "PLANPOUTRE"
                ' Fields 6 and 7 are the first and last opening indices of the segment; fields 8
                ' and 9 are the dimension width and the segment height.
                If nbTab >= 8 Then
                    Dim iOuvD As Integer
                    Dim iOuvF As Integer
                    Dim Largeur As Double
                    Dim HTroncon As Double

                    ' position des ouvertures de début et de fin du troncon
                    iOuvD = Val(Tab(6))
                    iOuvF = Val(Tab(7))
                    ' largeur des cotations, HTroncon : hauteur du troncon
                    Largeur = TraiteReal(Tab(8))
                    HTroncon = TraiteReal(Tab(9))
                    ImagePoutreTroncon(tabPoutres(iPoutreEnCours), MyGr, xLeftEC, YPen, WidthEC, HeightEC, hTextRef, iOuvD, iOuvF, Largeur, HTroncon)
                End If
            Case "PLANPOUTRELWO"
                If nbTab >= 7 Then
                    Dim Largeur, xBeamD, xBeamF As Double

                    xBeamD = TraiteReal(Tab(6))
                    xBeamF = TraiteReal(Tab(7))
                    Largeur = TraiteReal(Tab(8))
                    ImagePoutreTronconLWO(tabPoutres(iPoutreEnCours), MyGr, xLeftEC, YPen, WidthEC, HeightEC, hTextRef, xBeamD, xBeamF, Largeur)
                End If
            ' Builds a section from fields 5 to 9 in the order Ht, Bf, Tf, Tw, Rc and draws it in
            ' the box.
            Case "CATALOG"
                Dim MySection As New Cls_Section

                MySection.Ht = TraiteReal(Tab(5))
                MySection.Bf = TraiteReal(Tab(6))
                MySection.Tf = TraiteReal(Tab(7))
                MySection.Tw = TraiteReal(Tab(8))
                MySection.Rc = TraiteReal(Tab(9))
                DrawCataloguDansRapport(MyGr, MySection, WidthEC, HeightEC, xLeftEC, YPen)
            Case "FLUX"
                ImageFluxShear(tabPoutres(iPoutreEnCours), MyGr, xLeftEC, YPen, WidthEC, HeightEC, kECH)
            Case "HIVOSS"
                Dim iCalcul As Integer
                Dim rKappa, vMin As Decimal
                Dim ProfilSeuil As String

                ' Fields 6 to 9 carry the calculation index, the kappa value, the minimum value
                ' and the threshold profile name that are passed to the curve drawing.
                iCalcul = TraiteReal(Tab(6))
                rKappa = TraiteReal(Tab(7))
                vMin = TraiteReal(Tab(8))
                ProfilSeuil = Tab(9)

                DessinCourbeHivoss(tabPoutres(iPoutreEnCours), MyGr, xLeftEC, YPen, WidthEC, HeightEC, iCalcul, rKappa, vMin, ProfilSeuil)

            Case "POUTREV"
                ImagePoutreComplete(MyGr, tabPoutres(iPoutreEnCours), xLeftEC, YPen, WidthEC, HeightEC, hTextRef)
            Case "SECTIONSTD"
                ImageSectionsStandard(MyGr, tabPoutres(iPoutreEnCours), xLeftEC, YPen, WidthEC, HeightEC, hTextRef, True)
            Case "SECTIONSTDHV"
                ImageSectionsStandard(MyGr, tabPoutres(iPoutreEnCours), xLeftEC, YPen, WidthEC, HeightEC, hTextRef, False)
            Case "SECTIONSTDLWO"
                Dim iOuv As Integer
                iOuv = TraiteReal(Tab(6))
                ImageSectionsStandardLWO(MyGr, tabPoutres(iPoutreEnCours), xLeftEC, YPen, WidthEC, HeightEC, hTextRef, iOuv)
            Case "STEELSHEET"
                Dim MyBac As Cls_Bac = tabPoutres(iPoutreEnCours).Dalle.Bac
                Dim MyParamAffichage As strAffichage
                MyBac.DrawStyle(MyGr, WidthEC, HeightEC, xLeftEC, YPen, tabPoutres(iPoutreEnCours).Dalle.Epaisseur, Cls_Bac.Enu_VariablesBac.Aucune,
                                3, True, True, True, MyParamAffichage, True, 0.01, 0.1)
            Case "SCHDEC"
                Dim bitMAPDecoupe As Image
                bitMAPDecoupe = Image.FromFile(CheminLocal(RepACB.BimTemp & "\Decoupe2.jpg"))
                HeightEC = WidthEC * bitMAPDecoupe.Height / bitMAPDecoupe.Width
                MyGr.DrawImage(bitMAPDecoupe, xLeftEC, YPen, WidthEC, HeightEC)
                bitMAPDecoupe.Dispose()
            Case "INTERB"
                Dim bitMAPDecoupe As Image
                bitMAPDecoupe = Image.FromFile(CheminLocal(RepACB.BimTemp & "\Frm_Implantation_0.jpg"))
                HeightEC = WidthEC * bitMAPDecoupe.Height / bitMAPDecoupe.Width
                MyGr.DrawImage(bitMAPDecoupe, xLeftEC, YPen, WidthEC, HeightEC)
                bitMAPDecoupe.Dispose()
            Case "EDGEB"
                Dim bitMAPDecoupe As Image
                bitMAPDecoupe = Image.FromFile(CheminLocal(RepACB.BimTemp & "\Frm_Implantation_1.jpg"))
                HeightEC = WidthEC * bitMAPDecoupe.Height / bitMAPDecoupe.Width
                MyGr.DrawImage(bitMAPDecoupe, xLeftEC, YPen, WidthEC, HeightEC)
                bitMAPDecoupe.Dispose()
            Case "MAXW"
                Dim bitMAPDecoupe As Image
                bitMAPDecoupe = Image.FromFile(CheminLocal(RepACB.BimTemp & "\Frm_Implantation_2.jpg"))
                HeightEC = WidthEC * bitMAPDecoupe.Height / bitMAPDecoupe.Width
                MyGr.DrawImage(bitMAPDecoupe, xLeftEC, YPen, WidthEC, HeightEC)
                bitMAPDecoupe.Dispose()
        End Select

        ' When field 5 starts with CADR, a frame is drawn around the figure using its final
        ' height, which the bitmap cases may have recomputed.
        If nbTab > 4 AndAlso Tab(5).ToUpper.Substring(0, 4) = "CADR" Then
            MyGr.DrawRectangle(Pens.Black, xLeftEC, YPen, WidthEC, HeightEC)
        End If

        ' Moves the pen below the figure so the next line starts under it; \IMF later limits this
        ' to whichever is lower.
        YPen += HeightEC

    End Sub

    ''' <summary>
    ''' Drawn table: starts at ChainePos percent of the page width and reads lines until \ETA. An
    ''' LTAB row gives the cell count (field 2), the row height in current-font lines (field 3), the
    ''' row width in percent (field 5) and the FOND/BSUP/BINF flags (fields 6 onward); its cell
    ''' lines follow and are drawn left to right. Example: field 3 = 1.5 with a 14-unit font gives a
    ''' 21-unit row.
    ''' </summary>
    Private Sub DrawTableau(ChainePos As String, ByRef MyGr As Graphics, sWi As Single)
        Dim PosX As Single
        Dim lTab As Boolean
        Dim hLigneTab As Single
        Dim Cel As Integer
        Dim TabCol() As String
        Dim nbCol As Integer
        Dim sCur As Single

        PosX = CInt(ChainePos) * sWi / 100

        lTab = True
        While lTab
            iLigne += 1
            ' The \ETA test comes before parsing; iLigne is left on the \ETA line for DrawPage's
            ' increment to skip.
            lTab = Not (MyPages(iPageEnCours)(iLigne).Trim.ToUpper.Substring(0, 4) = "\ETA")
            If lTab Then
                ' Each row starts again at the table's left edge, and DrawCellule moves XPen one
                ' cell to the right each time.
                XPen = PosX
                DecomposeLine(MyPages(iPageEnCours)(iLigne).Trim.ToUpper, MyConst.SEPARATEURS_1, TabCol, nbCol)

                If nbCol > 0 AndAlso TabCol(1).Substring(0, 4) = "LTAB" Then
                    Cel = CInt(TabCol(2))
                    hLigneTab = CSng(TraiteReal(TabCol(3))) * PoliceEnCours.GetHeight
                    If nbCol > 3 Then
                        sCur = kECH * CInt(TabCol(5)) * sWi / 100
                        For Col = 6 To nbCol
                            Select Case TabCol(Col).ToUpper.Substring(0, 4)
                                Case "FOND"
                                    Using BrushFond As New SolidBrush(ColorCellFond)
                                        MyGr.FillRectangle(BrushFond, PosX, YPen, sCur, hLigneTab)
                                    End Using
                                Case "BSUP"
                                    MyGr.DrawLine(Pens.Black, PosX, YPen, PosX + sCur, YPen)
                                Case "BINF"
                                    MyGr.DrawLine(Pens.Black, PosX, YPen + hLigneTab, PosX + sCur, YPen + hLigneTab)
                            End Select
                        Next
                    End If

                    ' Cell widths are percentages of the scaled page width kECH × sWi, which is
                    ' passed as DrawCellule's width.
                    For Inc = 1 To Cel
                        iLigne += 1
                        DrawCellule(MyGr, kECH * sWi, hLigneTab)
                    Next
                    ' Rows stack directly, with no line gap; the row height is added only after
                    ' all of the row's cells are drawn.
                    YPen += hLigneTab
                End If
            End If
        End While
    End Sub

    ''' <summary>
    ''' Draws one cell line: a CELF first field fills it grey; field 2 is the width in percent;
    ''' field 3 is the border bitmask (8 bottom, 4 right, 2 top, 1 left); field 4 is the alignment
    ''' keyword; the content is the text after the first colon. Example: mask 13 = 8 + 4 + 1 draws
    ''' bottom, right and left borders.
    ''' </summary>
    Private Sub DrawCellule(ByRef MyGr As Graphics, sWi As Single, hCell As Single)
        Dim LargeurCol As Single
        Dim LargeurCell As Single
        Dim xPenText, yPenText As Single
        Dim Contenu As String
        Dim TabCol() As String
        Dim nbCol As Integer

        DecomposeLine(MyPages(iPageEnCours)(iLigne).Trim, MyConst.SEPARATEURS_1, TabCol, nbCol)
        If nbCol < 4 Then Exit Sub

        LargeurCol = Val(TabCol(2)) * sWi / 100
        If TabCol(1).ToUpper = "CELF" Then
            Using BrushFond As New SolidBrush(ColorCellFond)
                MyGr.FillRectangle(BrushFond, XPen, YPen, LargeurCol, hCell)
            End Using
        End If

        LargeurCell = CInt(TabCol(3))
        If LargeurCell >= 8 Then MyGr.DrawLine(Pens.Black, XPen, YPen + hCell, XPen + LargeurCol, YPen + hCell) : LargeurCell -= 8
        If LargeurCell >= 4 Then MyGr.DrawLine(Pens.Black, XPen + LargeurCol, YPen + hCell, XPen + LargeurCol, YPen) : LargeurCell -= 4
        If LargeurCell >= 2 Then MyGr.DrawLine(Pens.Black, XPen, YPen, XPen + LargeurCol, YPen) : LargeurCell -= 2
        If LargeurCell >= 1 Then MyGr.DrawLine(Pens.Black, XPen, YPen, XPen, YPen + hCell)


        If nbCol > 4 Then
            Dim Pos, LargeurTexte As Integer
            Pos = MyPages(iPageEnCours)(iLigne).Trim.IndexOf(":")
            Contenu = MyPages(iPageEnCours)(iLigne).Trim.Substring(Pos + 1).Trim
            ' The width is measured with LongueurCellule so tags take no space; that call applies
            ' the content's style tags, so the style flags are saved before it and restored after
            ' it, and EcrireCellule starts drawing in the same style as the measure.
            Dim lGrasCell As Boolean = lGras
            Dim lItalicCell As Boolean = lItalic
            Dim lSymbolCell As Boolean = lSymbol
            Dim StatutCell As Enu_StatutPolice = StatutPolice
            LargeurTexte = LongueurCellule(MyGr, Contenu)
            lGras = lGrasCell : lItalic = lItalicCell : lSymbol = lSymbolCell : StatutPolice = StatutCell
            Dim HauteurChar As Single

            HauteurChar = MyGr.MeasureString("X", PoliceEnCours).Height
            ' on commence par traiter la position de la cellule
            Select Case TabCol(4)
                Case ClePos(PositionTexteInCell.Centre)
                    ' Centred text is placed in the middle; right-aligned text keeps a
                    ' quarter-character gap from the right border and left-aligned text a
                    ' half-character gap from the left. Text is always centred vertically in the
                    ' row.
                    xPenText = XPen + (LargeurCol - LargeurTexte) / 2
                    yPenText = YPen + (hCell - HauteurChar) / 2
                Case ClePos(PositionTexteInCell.Droite)
                    xPenText = XPen + LargeurCol - LargeurTexte - HauteurChar / 4
                    yPenText = YPen + (hCell - HauteurChar) / 2
                Case ClePos(PositionTexteInCell.Gauche)
                    xPenText = XPen + HauteurChar / 2
                    yPenText = YPen + (hCell - HauteurChar) / 2
            End Select
            EcrireCellule(MyGr, Contenu, xPenText, yPenText)
        End If

        ' Moves the pen to the left edge of the next cell in the row.
        XPen += LargeurCol
    End Sub

    ''' <summary>
    ''' Draws cell text with one-letter tags: text before the first backslash is drawn, xPos moves
    ''' by its width minus one space (taking off the padding MeasureString adds), the tag letter is
    ''' applied, and the rest is handled recursively. Example: "m\+2" draws "m", then switches to
    ''' superscript and draws "2" smaller and raised. Underline is not handled here.
    ''' </summary>
    Private Sub EcrireCellule(MyGr As Graphics, Chaine As String, xPos As Single, yPos As Single)

        Dim Balise As String
        Dim iAntislash As Integer
        Dim sCalcul As String

        ' on récupère l'éventuelle balise et la position
        ' de la balise pour connaitre la portion utile
        ' de la ligne
        iAntislash = Chaine.IndexOf(AntiSlash)
        If iAntislash = -1 Then
            ' pas de balise dans la ligne traitée
            GetMyPolice()
            MyGr.DrawString(Chaine, PoliceEnCours, Brushes.Black, xPos, yPos + YDecal)
            Exit Sub
        End If

        If iAntislash > 0 Then
            ' on commence par écrire la première bribe
            GetMyPolice()
            sCalcul = Chaine.Substring(0, iAntislash)
            MyGr.DrawString(sCalcul, PoliceEnCours, Brushes.Black, xPos, yPos + YDecal)
            xPos += MyGr.MeasureString(sCalcul, PoliceEnCours).Width - MyGr.MeasureString(" ", PoliceEnCours).Width
        End If
        ' ensuite, on regarde la balise après l'antislash
        Balise = Chaine.Substring(iAntislash + 1, 1)
        ' cas d'un texte ou d'un tableau par défaut
        ' par défaut, on a une seule balise
        Select Case Balise
            Case "G"
                lGras = True
            Case "g"
                lGras = False
            Case "I"
                lItalic = True
            Case "i"
                lItalic = False
            Case "S" ' caractère SYMBOL (synonyme de grec pour les lettres grecques
                lSymbol = True
            Case "s" ' caractère ARIAL ou autre, mais différent de SYMBOLE défini par MyPolice
                lSymbol = False
            Case "=" ' statut NOMRAL
                StatutPolice = Enu_StatutPolice.Normal
            Case "+" ' statut EXPOSANT
                StatutPolice = Enu_StatutPolice.Exposant
            Case "-" ' statut INDICE
                StatutPolice = Enu_StatutPolice.Indice
            Case "N", "n"
                lSymbol = False : lGras = False : lItalic = False
        End Select
        ' on écrit ce qui reste de la chaine et on la traite pour les éventuelles balises
        EcrireCellule(MyGr, Chaine.Substring(iAntislash + 2), xPos, yPos)
    End Sub

    ''' <summary>
    ''' Same walk as EcrireCellule but adding widths instead of drawing, so the result matches what
    ''' will be drawn; the Integer result is rounded to whole units at each level of recursion.
    ''' </summary>
    Private Function LongueurCellule(MyGr As Graphics, Chaine As String) As Integer
        Dim Balise As String
        Dim iAntislash As Integer
        Dim sCalcul As String

        LongueurCellule = 0
        ' on récupère l'éventuelle balise et la position
        ' de la balise pour connaitre la portion utile
        ' de la ligne
        iAntislash = Chaine.IndexOf(AntiSlash)
        If iAntislash = -1 Then
            ' pas de balise dans le chaine traitée
            GetMyPolice()
            LongueurCellule = MyGr.MeasureString(Chaine, PoliceEnCours).Width
            Exit Function
        End If

        If iAntislash > 0 Then
            ' on commence par écrire la première bribe
            GetMyPolice()
            sCalcul = Chaine.Substring(0, iAntislash)
            LongueurCellule += MyGr.MeasureString(sCalcul, PoliceEnCours).Width - MyGr.MeasureString(" ", PoliceEnCours).Width
        End If
        ' ensuite, on regarde la balise après l'antislash
        Balise = Chaine.Substring(iAntislash + 1, 1)
        ' cas d'un texte ou d'un tableau par défaut
        ' par défaut, on a une seule balise
        Select Case Balise
            Case "G"
                lGras = True
            Case "g"
                lGras = False
            Case "I"
                lItalic = True
            Case "i"
                lItalic = False
            Case "S" ' caractère SYMBOL (synonyme de grec pour les lettres grecques
                lSymbol = True
            Case "s" ' caractère ARIAL ou autre, mais différent de SYMBOLE défini par MyPolice
                lSymbol = False
            Case "=" ' statut NOMRAL
                StatutPolice = Enu_StatutPolice.Normal
            Case "+" ' statut EXPOSANT
                StatutPolice = Enu_StatutPolice.Exposant
            Case "-" ' statut INDICE
                StatutPolice = Enu_StatutPolice.Indice
            Case "N", "n"
                lSymbol = False : lGras = False : lItalic = False
        End Select
        ' on écrit ce qui reste de la chaine et on la traite pour les éventuelles balises
        LongueurCellule += LongueurCellule(MyGr, Chaine.Substring(iAntislash + 2))
    End Function

    ''' <summary>
    ''' Justified paragraph: words split on spaces are measured with the current font and packed
    ''' greedily into lines of width sWi × (100 - MargeG - MargeD) / 100. Each line except the last
    ''' spreads its spare width evenly over its gaps; the last uses normal spaces. Example: width
    ''' 400 with words of 100, 120 and 90 gives two gaps of (400 - 310) / 2 = 45.
    ''' </summary>
    Private Sub DrawJustifiedText(MargeG As Single, MargeD As Single, MyText As String, ByRef MyGr As Graphics, ByRef MyBrush As Brush, sWi As Single, sHI As Single)

        ' ici on traite le texte de façon spécifique: justifié avec accéptation des balises
        Dim iMotFin As Integer
        Dim iLigneMots As Integer
        Dim iplBlanc As Integer
        Dim iplOpt As Integer
        Dim iplOptG As Integer
        Dim iMotDebut As Integer
        Dim LignesMots As List(Of List(Of Integer))
        Dim largeurOptimale As Single
        Dim largeurRestante As Single
        Dim tabMots() As String
        Dim nbMots As Integer
        Dim LargeurBlanc As Single
        Dim LstOrg As String() = New String(0) {}
        LstOrg(0) = " "
        Dim tailleMot() As Single
        Dim Longeur As Single

        LignesMots = New List(Of List(Of Integer))

        GetMyPolice()

        largeurOptimale = sWi * (100 - MargeG - MargeD) / 100
        LargeurBlanc = MyGr.MeasureString(" ", PoliceEnCours).Width

        ' Words are stored from index 1, which is why tailleMot is sized nbMots and indexed from
        ' 1.
        DecomposeLine(MyText, LstOrg, tabMots, nbMots)
        If nbMots = 0 Then Exit Sub

        LignesMots.Add(New List(Of Integer))

        iLigneMots = 0
        largeurRestante = largeurOptimale
        ReDim tailleMot(nbMots)
        For iplOpt = 1 To nbMots
            ' on cherche le nombre de lettres dans le mot et on calcule sa longeur
            tailleMot(iplOpt) = MyGr.MeasureString(tabMots(iplOpt), PoliceEnCours).Width
            ' A word that does not fit the space left starts a new line; the space left then
            ' allows for that word plus one space.
            If tailleMot(iplOpt) > largeurRestante Then
                ' on commence une nouvelle ligne
                LignesMots.Add(New List(Of Integer))
                iLigneMots += 1
                LignesMots(iLigneMots).Add(iplOpt)
                largeurRestante = largeurOptimale - tailleMot(iplOpt) - LargeurBlanc
            Else
                largeurRestante -= tailleMot(iplOpt) + LargeurBlanc
                LignesMots(iLigneMots).Add(iplOpt)
            End If
        Next
        iplOptG = LignesMots.Count - 1
        For iplOpt = 0 To iplOptG
            ' on balaie tous les blancs autorisés:
            ' Dans la boucle il est traité:
            ' -l'impression par mot
            ' -le calcul de la longueur totale de la ligne
            XPen = sWi * MargeG / 100
            iMotDebut = LignesMots(iplOpt)(0)
            iMotFin = LignesMots(iplOpt)(LignesMots(iplOpt).Count - 1)
            Longeur = tailleMot(iMotDebut)
            For iplBlanc = iMotDebut + 1 To iMotFin
                Longeur += tailleMot(iplBlanc)
            Next
            ' on commence l'impression proprement dite
            Dim xBalise As Single
            ' On a one-word line the divisor is zero, but the gap is never used because only that
            ' word is drawn.
            If iplOpt = iplOptG Then
                xBalise = LargeurBlanc
            Else
                xBalise = (largeurOptimale - Longeur) / (iMotFin - iMotDebut)
            End If
            For iplBlanc = iMotDebut To iMotFin
                ' From the second word on, the pen moves by the previous word's width plus the
                ' computed gap.
                If iplBlanc > iMotDebut Then XPen += xBalise + tailleMot(iplBlanc - 1)
                MyGr.DrawString(tabMots(iplBlanc), PoliceEnCours, MyBrush, XPen, YPen + YDecal)
            Next
            ' Each justified line moves YPen down by one line height and one line gap.
            YPen += HLigne + HInterLigne
        Next

    End Sub

    ''' <summary>
    ''' Short vertical orange mark from 10 to 20 units below LTop at LLeft.
    ''' </summary>
    Private Sub DrawAxeEtiq(ByRef MyGr As Graphics, ByRef LLeft As Single, LTop As Single)
        MyGr.DrawLine(Pens.DarkOrange, LLeft, LTop + 10, LLeft, LTop + 20)
    End Sub

    ''' <summary>
    ''' Draws one stored line. Text before the first backslash is drawn at XPen, which then moves by
    ''' the typographic width so the next piece sits right against it. The tag is read (three-letter
    ''' tags first, then one-letter ones) and the rest of the line is drawn recursively. Each call
    ''' resets HLigne, which GetMyPolice and the title, legend and figure routines then set.
    ''' </summary>
    Private Sub DrawLigne(ByRef Ligne As String, ByRef MyGr As Graphics, ByRef MyBrush As Brush, lImprimante As Boolean, sWi As Single, sHI As Single)

        Dim LongueurLigne As Integer
        Dim Balise As String
        Dim iAntislash As Integer
        Dim PosBalises As Integer

        LongueurLigne = Ligne.Length
        HLigne = 0
        ' on récupère l'éventuelle balise et la position
        ' de la balise pour connaitre la portion utile
        ' de la ligne
        iAntislash = Ligne.IndexOf(AntiSlash)
        If iAntislash = -1 Then
            ' pas de balise dans le rapport
            GetMyPolice()
            MyGr.DrawString(Ligne, PoliceEnCours, MyBrush, XPen, YPen + YDecal)
            Exit Sub
        End If

        Dim Chaine As String
        If iAntislash > 0 Then
            ' on commence par écrire la première bribe
            GetMyPolice()
            Chaine = Ligne.Substring(0, iAntislash)
            MyGr.DrawString(Chaine, PoliceEnCours, MyBrush, XPen, YPen + YDecal)
            XPen += MyGr.MeasureString(Chaine, PoliceEnCours, New PointF(0, 0), StringFormat.GenericTypographic).Width
        End If
        ' ensuite, on regarde la balise après l'antislash
        Balise = Ligne.Substring(iAntislash + 1, Math.Min(3, LongueurLigne - iAntislash - 1)).ToUpper

        Dim lOK As Boolean
        Dim TampCol As Single
        Dim MargeG, MargeD As Single
        Dim Titre As String

        Select Case Balise
            Case "NOS"
                lRetourCharriot = False
                lOK = True
                PosBalises = 3
            Case "TAB"
                ' on dessine le tableau jusqu'à la balise \ETA\
                lOK = False
                PosBalises = 3
                ' The number after the last space of the line is the table's left edge as a
                ' percentage of page width.
                DrawTableau(Ligne.Trim.Substring(Ligne.Trim.LastIndexOf(" ") + 1), MyGr, sWi)
            Case "SOM" ' cas d'un sommaire
                lOK = True
                PosBalises = 3
            Case "ETA"
                lOK = False
                PosBalises = 3
                ' cas d'une fin de tableau
            Case "LUW" ' cas de la largeur type LWO
                lOK = False
                PosBalises = 3
            Case "BAL"
                lOK = False
                YBalise = YPen
            Case "RBA"
                lOK = False
                YPen = YBalise
            Case "IMG"
                lOK = False
                ' The figure description is everything after the first four characters, so \IMG is
                ' expected at the start of the line.
                DrawDessin(MyGr, Ligne.Substring(4), sWi, sHI)
            Case "IMF" ' cas d'une image flottante
                lOK = False
                ' A floating figure is drawn from YBalise, saved by \BAL; YPen then becomes the
                ' lower of the text position and the figure's bottom, and HLigne is zeroed so
                ' DrawPage adds only the line gap. Example: YPen 500, YBalise 300 and a 150-high
                ' figure give max(500, 450) = 500.
                TampCol = YPen
                YPen = YBalise
                DrawDessin(MyGr, Ligne.Substring(4), sWi, sHI)
                YPen = Math.Max(TampCol, YPen + HLigne)
                HLigne = 0
            Case "TI0", "TI1"
                ' cas d'un titre
                lOK = False
                ' The third tag character gives the level (TI0 → 0, TI1 → 1), and the title text
                ' follows the four tag characters.
                DrawTitreDoc(Ligne.Substring(iAntislash + 4), MyGr, CInt(Balise.Substring(2)), sWi)
            Case "W01", "W02", "W03"
                ' cas d'un titre
                lOK = False
                DrawTitre(Ligne.Substring(iAntislash + 4), MyGr, CInt(Balise.Substring(1)), sWi)
            Case "TW1", "TW2", "TW3"
                ' cas d'un mode par tabulations dans le rapport
                XPen = (PosTitre(CInt(Balise.Substring(2)) - 1) + 5) / 100 * sWi
                lOK = True
                PosBalises = 3
            Case "JUY" ' justification du texte
                lOK = False
                ' Fixed layout: characters 5–6 are the left margin percent, 8–9 the right margin
                ' percent, and the text starts at 11. Example: "\JUY\10\05\Text" gives margins 10
                ' and 5.
                MargeG = Val(Ligne.Substring(5, 2))
                MargeD = Val(Ligne.Substring(8, 2))
                Titre = Ligne.Substring(11)
                DrawJustifiedText(MargeG, MargeD, Titre, MyGr, MyBrush, sWi, sHI)
            Case Else
                Balise = Ligne.Substring(iAntislash + 1, 1)
                lOK = True
                ' si le rapport est justifié à droite ou centré, la première balise est \Pxx\
                ' ou \Cxx\
                PosBalises = 1
                ' One-letter tags: only the letter is skipped unless a case sets PosBalises to 3
                ' to skip a two-digit argument as well.
                Select Case Balise
                    Case "U"
                        lSouligne = True
                    Case "u"
                        lSouligne = False
                    Case "G"
                        lGras = True
                    Case "g"
                        lGras = False
                    Case "I"
                        lItalic = True
                    Case "i"
                        lItalic = False
                    Case "S" ' caractère SYMBOL (synonyme de grec pour les lettres grecques
                        lSymbol = True
                    Case "s" ' caractère ARIAL ou autre, mais différent de SYMBOLE défini par MyPolice
                        lSymbol = False
                    Case "=" ' statut NOMRAL
                        StatutPolice = Enu_StatutPolice.Normal
                    Case "+" ' statut EXPOSANT
                        StatutPolice = Enu_StatutPolice.Exposant
                    Case "-" ' statut INDICE
                        StatutPolice = Enu_StatutPolice.Indice
                    Case "N", "n"
                        lSymbol = False : lGras = False : lItalic = False
                    Case "Z"
                        lOK = True
                        PosBalises = 3
                        ' Relative tab: moves right by (nn - 1) percent of the page width; for
                        ' example, \Z11 moves 10 percent.
                        XPen = XPen + (CInt(Ligne.Substring(iAntislash + 2, 2)) - 1) / 100 * sWi
                    Case "T"
                        lOK = True
                        PosBalises = 3
                        ' Absolute tab at (nn - 1) percent of the page width, but never less than
                        ' half a reference line past the current pen. Example: XPen 300 and \T21
                        ' on an 800-unit page give max(300 + HReference/2, 160).
                        XPen = Math.Max(XPen + HReference / 2, (CInt(Ligne.Substring(iAntislash + 2, 2)) - 1) / 100 * sWi)
                    Case "C"
                        lOK = True
                        PosBalises = 3
                        ' Centres the rest of the line on (nn - 1) percent of the page width,
                        ' using its tag-aware measured width.
                        XPen = ((sWi * (CInt(Ligne.Substring(iAntislash + 2, 2)) - 1) / 100) - LongueurCellule(MyGr, Ligne.Substring(iAntislash + 2)) / 2)
                    Case "L"
                        lOK = False
                        ' Legend text after the letter and its two-digit centre percentage; the
                        ' legend drawing sets HLigne itself.
                        DrawLegende(Ligne.Substring(iAntislash + 4), MyGr, CInt(Ligne.Substring(iAntislash + 2, 2)), sWi, MyBrush)
                End Select
        End Select

        If lOK Then DrawLigne(Ligne.Substring(iAntislash + 1 + PosBalises), MyGr, MyBrush, lImprimante, sWi, sHI)
    End Sub

    ''' <summary>
    ''' Table-of-contents scan over all pages: each title line gives its text without the tag, its
    ''' level digit and its page index, and the arrays grow by one entry per title. Example:
    ''' "\W02Loads" gives "Loads", level 2, and "\NOS\W01Intro" gives "Intro", level 1. The local
    ''' iLigne hides the shared cursor, so a scan never disturbs drawing.
    ''' </summary>
    Sub GetTitles(ByRef Titres() As String, ByRef NiveauTitre() As Integer, ByRef PageTitre() As Integer, ByRef nbTitres As Integer)
        Dim iLigne As Integer
        Dim Niveau As Integer
        Dim nbLignes As Integer

        nbTitres = 0
        For iPage = 0 To nbPages - 1
            nbLignes = MyPages(iPage).Count
            For iLigne = 0 To nbLignes - 1
                If MyPages(iPage)(iLigne).Length > 4 Then
                    Niveau = IsTitle(MyPages(iPage)(iLigne))
                    If Niveau <> -1 Then
                        nbTitres += 1
                        ' The first title allocates fresh arrays, and later ones resize them with
                        ' their contents kept; with no titles the arrays are left as passed in and
                        ' nbTitres is 0.
                        If nbTitres = 1 Then
                            ReDim Titres(nbTitres - 1)
                            ReDim NiveauTitre(nbTitres - 1)
                            ReDim PageTitre(nbTitres - 1)
                        Else
                            ReDim Preserve Titres(nbTitres - 1)
                            ReDim Preserve NiveauTitre(nbTitres - 1)
                            ReDim Preserve PageTitre(nbTitres - 1)
                        End If
                        Titres(nbTitres - 1) = MyPages(iPage)(iLigne).Trim.Substring(Niveau)
                        NiveauTitre(nbTitres - 1) = Val(MyPages(iPage)(iLigne).Trim.Substring(Niveau - 1, 1))
                        PageTitre(nbTitres - 1) = iPage
                    End If
                    If MyPages(iPage)(iLigne).Trim.StartsWith("\W0", StringComparison.Ordinal) Then

                    End If
                End If
            Next
        Next

    End Sub

    ''' <summary>
    ''' Returns where the title text starts (4 after \W0, 8 after \NOS\W0) or -1; the level digit is
    ''' the character just before that position.
    ''' </summary>
    Private Function IsTitle(Ligne As String) As Integer

        Dim iCar As Integer
        Dim LongueurLigne As Integer

        IsTitle = -1

        LongueurLigne = Ligne.Trim.Length
        iCar = Math.Min(3, LongueurLigne)
        ' on supprime les espaces de début de ligne
        If Ligne.Trim.Substring(0, iCar) = "\W0" Then IsTitle = 4

        iCar = Math.Min(7, LongueurLigne)
        If Ligne.Trim.Substring(0, iCar) = "\NOS\W0" Then IsTitle = 8

    End Function

    ''' <summary>
    ''' Fits the beam's outer envelope into the box through ParametresAffichage and then draws the
    ''' beam filled.
    ''' </summary>
    Private Sub ImageBeamFilledDraw(MyGr As Graphics, MyBeam As Cls_Beam, xLeft As Single, yTop As Single, Width As Single, Height As Single)
        Dim MyParAff As strAffichage
        Dim xMin, xMax, yMin, yMax As Single

        MyBeam.ValeursEnveloppes(xMin, xMax, yMin, yMax, False)
        ParametresAffichage(MyParAff, xMin, yMin, xMax - xMin, yMax - yMin, Width, Height, xLeft, yTop)
        MyBeam.FilledDrawBasic(MyGr, Height, Width, MyParAff, False, False, True, lDessOuvPleineExt, False, False, True, yTop)
    End Sub

    ''' <summary>
    ''' Segment view for the LWO drawing: the vertical extent runs from 0.8 beam heights below (1.3
    ''' when lMNVInternes) to the beam height, plus the slab thickness for Type 9, over a window
    ''' Largeur wide ending at xBeamF. Both extents are divided by kECH, and two reference text
    ''' heights are kept free; the origin is raised by 2 × hRef when the segment does not start at
    ''' 0.
    ''' </summary>
    Private Sub ImagePoutreTronconLWO(MyBeam As Cls_Beam, MyGr As Graphics, xLeft As Single, yTop As Single, Width As Single, Height As Single, hRef As Single, xBeamD As Single, xBeamF As Single, Largeur As Double)


        Dim MyParamAffichage As strAffichage
        Dim hSup As Double = 0
        Dim hInf As Double
        Dim bSup As Double

        hInf = 0.8 * MyBeam.HauteurOri
        If MyBeam.lMNVInternes Then
            hInf += 0.5 * MyBeam.HauteurOri
        End If

        bSup = MyBeam.HauteurOri
        If MyBeam.Type = 9 Then
            bSup += MyBeam.Dalle.Epaisseur
        End If

        ParametresAffichage(MyParamAffichage, -hInf, -xBeamF - (Largeur - (xBeamF - xBeamD)), (bSup + hInf) / kECH, Largeur / kECH, Width, Height - 2 * hRef, xLeft, yTop)

        MyParamAffichage.vOri = yTop + (Height - 2 * hRef + MyParamAffichage.CRed / kECH * Largeur) / 2
        If xBeamD > 0 Then
            MyParamAffichage.vOri = MyParamAffichage.vOri - 2 * hRef
        End If

        MyBeam.DrawNdCV4LW0(MyGr, MyParamAffichage, xBeamD, xBeamF, True, True, hSup, InfoACB.DetailNDC <> Enum_NiveauDetailNDC.Synthese)

    End Sub

    ''' <summary>
    ''' Segment view between openings iOuvD and iOuvF. The horizontal span runs from the post axis
    ''' before the first opening (0 when iOuvD = 1) to the one after the last (PorteeH when iOuvF is
    ''' the last opening), and the depth below the beam depends on Type. For Type 4 positions are
    ''' angles on the curved beam, measured from mid-span.
    ''' </summary>
    Private Sub ImagePoutreTroncon(MyBeam As Cls_Beam, MyGr As Graphics, xLeft As Single, yTop As Single, Width As Single, Height As Single, hRef As Single, iOuvD As Integer, iOuvF As Integer, Largeur As Double, HTroncon As Double)

        Dim lTronconInf As Boolean
        Dim MyParamAffichage As strAffichage
        Dim hSup As Double = 0

        lTronconInf = False

        Dim hInf, hSup1, hSup2, bSup, longeurRayon, yMinCouronneReduite As Double

        Select Case MyBeam.Type
            Case 1, 5
                hInf = -0.8 * MyBeam.HauteurOri
                If MyBeam.lMNVInternes Then
                    hInf -= 0.5 * MyBeam.HauteurOri
                End If
                bSup = MyBeam.HauteurOri
                If MyBeam.Type = 5 Then
                    bSup += MyBeam.Dalle.Epaisseur
                End If
                If iOuvF = MyBeam.Ouvertures.Count Then
                    hSup2 = MyBeam.PorteeH
                Else
                    hSup2 = MyBeam.PositionAxeMontant(iOuvF)
                End If
                If iOuvD = 1 Then
                    hSup1 = 0
                Else
                    hSup1 = MyBeam.PositionAxeMontant(iOuvD - 1)
                End If
            Case 2

                hInf = -0.8 * MyBeam.HauteurOri
                If MyBeam.lMNVInternes Then hInf -= 0.5 * MyBeam.HauteurOri
                bSup = Math.Max(MyBeam.HauteurOri, MyBeam.HauteurExt)
                hInf -= Math.Min(0, MyBeam.YFibreInferieure(MyBeam.PorteeH))
                If iOuvF = MyBeam.Ouvertures.Count Then
                    hSup2 = MyBeam.PorteeH
                Else
                    hSup2 = MyBeam.PositionAxeMontant(iOuvF)
                End If
                If iOuvD = 1 Then
                    hSup1 = 0
                Else
                    hSup1 = MyBeam.PositionAxeMontant(iOuvD - 1)
                End If
            Case 3

                hInf = -0.8 * MyBeam.HauteurOri
                If MyBeam.lMNVInternes Then
                    hInf -= 0.5 * MyBeam.HauteurOri
                End If
                bSup = Math.Max(MyBeam.HauteurOri, MyBeam.HauteurExt)

                If iOuvF = MyBeam.Ouvertures.Count Then
                    hSup2 = MyBeam.PorteeH
                Else
                    hSup2 = MyBeam.PositionAxeMontant(iOuvF)
                End If

                If iOuvD = 1 Then
                    hSup1 = 0
                Else
                    hSup1 = MyBeam.PositionAxeMontant(iOuvD - 1)
                End If

            Case 4

                Dim xAppD, xAppF, alphaF, AlphaD As Double
                Dim AngleOuv As Double = MyBeam.AnglePoutreCourbe
                Dim EspacePosCour As Double = MyBeam.Espacement / MyBeam.RayCourbe


                lTronconInf = True

                ' on commence par calculer les positions d'appui
                If iOuvD = 1 Then
                    xAppD = -AngleOuv / 2
                Else
                    xAppD = MyBeam.Ouvertures(iOuvD - 1).xPos + EspacePosCour / 2
                End If
                If iOuvF = MyBeam.Ouvertures.Count Then
                    xAppF = AngleOuv / 2
                Else
                    xAppF = MyBeam.Ouvertures(iOuvF - 1).xPos + EspacePosCour / 2
                End If
                ' When the two supports are on opposite sides of 0 the segment contains the top of
                ' the curve, so its top uses alphaF = 0. Example: xAppD = -0.1 and xAppF = 0.2
                ' give alphaF 0 and AlphaD 0.2.
                If xAppF * xAppD < 0 Then
                    alphaF = 0
                    AlphaD = Math.Max(Math.Abs(xAppF), Math.Abs(xAppD))
                Else
                    alphaF = Math.Min(Math.Abs(xAppF), Math.Abs(xAppD))
                    AlphaD = Math.Max(Math.Abs(xAppF), Math.Abs(xAppD))
                End If
                bSup = (MyBeam.RayCourbe + MyBeam.HMembSupOri) * Math.Cos(alphaF)
                hInf = bSup - HTroncon - 0.8 * MyBeam.HauteurOri
                If MyBeam.lMNVInternes Then
                    hInf -= 0.5 * MyBeam.HauteurOri
                End If

                If iOuvF = MyBeam.Ouvertures.Count Then
                    hSup2 = MyBeam.PorteeH / 2
                Else
                    hSup2 = MyBeam.PositionAxeMontant(iOuvF) - MyBeam.PorteeH / 2
                End If

                If iOuvD = 1 Then
                    hSup1 = -MyBeam.PorteeH / 2
                Else
                    hSup1 = MyBeam.PositionAxeMontant(iOuvD - 1) - MyBeam.PorteeH / 2
                End If

                ' Extra top margin for Type 4 segments to the right of the top of the curve, to
                ' make room for a "Cellule" label; it is added to YpMin below.
                If xAppD > 0 Then
                    Dim OffSet As Double = MyBeam.HauteurOri / 10
                    yMinCouronneReduite = 12 * OffSet * Math.Sin(xAppD)
                    longeurRayon = MyGr.MeasureString("Cellule", New Font("Arial", 7)).Width / 2
                Else
                    yMinCouronneReduite = 0
                    longeurRayon = 0
                End If
        End Select

        ParametresAffichage(MyParamAffichage, hInf, -hSup2 - (Largeur - (hSup2 - hSup1)), (bSup - hInf) / kECH, Largeur / kECH, Width, Height - 2 * hRef, xLeft, yTop)

        ' Centres the window vertically in the box minus two reference text heights.
        MyParamAffichage.vOri = yTop + (Height - 2 * hRef + MyParamAffichage.CRed / kECH * Largeur) / 2
        If lTronconInf Then
            MyParamAffichage.YpMin += (yMinCouronneReduite + longeurRayon / MyParamAffichage.CRed)
        End If

        MyBeam.DrawNdCV(MyGr, MyParamAffichage, iOuvD, iOuvF, True, True, hSup, InfoACB.DetailNDC <> Enum_NiveauDetailNDC.Synthese)

    End Sub

    ''' <summary>
    ''' Whole beam, from opening 1 to the last, fitted to its outer envelope.
    ''' </summary>
    Private Sub ImagePoutreComplete(MyGr As Graphics, MyBeam As Cls_Beam, xLeft As Single, yTop As Single, Width As Single, Height As Single, hRef As Single)
        Dim MyParAff As strAffichage
        Dim xMin, xMax, yMin, yMax As Single

        MyBeam.ValeursEnveloppes(xMin, xMax, yMin, yMax, False)
        ParametresAffichage(MyParAff, yMin, -xMax, yMax - yMin, xMax - xMin, Width, Height, xLeft, yTop)

        MyBeam.DrawNdCV(MyGr, MyParAff, 1, MyBeam.Ouvertures.Count, True, True, 0, InfoACB.DetailNDC <> Enum_NiveauDetailNDC.Synthese)

    End Sub

    ''' <summary>
    ''' Draws the cut section at opening iOuv in the left half and, when another opening follows it,
    ''' at opening iOuv + 1 in the right half, with the same scale for both. Example: with 3
    ''' openings, iOuv = 1 draws openings 1 and 2, while iOuv = 2 draws only opening 2. For Type 9
    ''' the box is widened and deepened for the slab.
    ''' </summary>
    Private Sub ImageSectionsStandardLWO(MyGr As Graphics, MyBeam As Cls_Beam, xLeft As Single, yTop As Single, Width As Single, Height As Single, hRef As Single, iOuv As Integer)

        Dim b As Single
        Dim MyBrushSup As SolidBrush
        Dim MyPenPointille As Pen
        Dim MyStrucSec(1) As strAffichage
        Dim bSL_c As Single
        Dim hSupInf, hMemInf_s As Double
        Dim bSupAff, bInfAff, hInfAff, hSupAff, LongSup As Single
        Dim hOpti As Double
        Dim YOpti As Single
        Dim lDalle As Boolean
        Dim iSec, iOv As Integer
        Dim hTxU As Single = hRef * MyBeam.HauteurOri / Height
        Dim hSpace As Single = 6 * hTxU

        MyPenPointille = New Pen(Color.Black, 0.75)

        bSL_c = MyBeam.SectionSup.Bf
        ' on détermine ici l'écartement relatif qui sera utilisé pour représenter la poutre
        b = bSL_c / 10
        MyPenPointille.DashStyle = System.Drawing.Drawing2D.DashStyle.DashDot
        lDalle = MyBeam.Type = 9
        iSec = 0
        If MyBeam.Ouvertures.Count - 1 > iOuv Then
            iOv = 1
        Else
            iOv = 0
        End If

        hSupInf = MyBeam.SectionSup.Ht / 2
        hMemInf_s = hSupInf
        bSupAff = bSL_c / 2 + b * 2 + hTxU
        bInfAff = -bSL_c / 2 - b * 2 - hTxU
        hInfAff = hSupInf + b + hTxU
        hSupAff = -hMemInf_s - hSpace
        LongSup = hInfAff - hSupAff

        If lDalle Then
            hInfAff = hInfAff + MyBeam.Dalle.Epaisseur
            bSupAff += bSL_c / 2
            bInfAff -= bSL_c / 2
            LongSup = hInfAff - hSupAff
        End If

        MyBrushSup = New SolidBrush(Color.LightGray)

        ParametresAffichage(MyStrucSec(0), bInfAff, hSupAff, bSupAff - bInfAff, LongSup, Width / 2, Height, xLeft, yTop)
        ParametresAffichage(MyStrucSec(1), bInfAff, hSupAff, bSupAff - bInfAff, LongSup, Width / 2, Height, xLeft + Width / 2, yTop)

        For iOuvSec As Integer = iSec To iOv
            hOpti = MyBeam.Ouvertures(iOuv + iOuvSec).Hauteur
            YOpti = MyBeam.Ouvertures(iOuv + iOuvSec).yPos - MyBeam.HauteurOri / 2
            AfficheImageSectionOuvLWO(MyGr, MyStrucSec(iOuvSec), MyBeam.SectionSup, MyBeam.Ouvertures(iOuv + iOuvSec).RaidissageLongi, MyBeam.Ouvertures(iOuv + iOuvSec).Raidisseur, hOpti, YOpti, MyBrushSup, Height, hRef, iOuv + iOuvSec)
            If lDalle Then
                MyBeam.Dalle.DrawInSection(MyGr, MyStrucSec(iOuvSec), MyPenPointille, hSupInf, MyBeam.SectionSup.Bf * 1.5)
            End If
        Next
        MyBrushSup.Dispose()
        MyPenPointille.Dispose()
    End Sub

    ''' <summary>
    ''' Cut through one opening of height hOuv shifted by yExc: the upper tee is hSec - yFibre -
    ''' yExc high and the lower tee hSec - yFibre + yExc. Example: Ht 600, hOuv 300 and yExc 20 give
    ''' 130 and 170. It then draws the web across the opening, any longitudinal stiffeners, and
    ''' dimension lines for the opening, both chords and the stiffeners.
    ''' </summary>
    Private Sub AfficheImageSectionOuvLWO(MyGr As Graphics, MyParAff As strAffichage, MySection As Cls_Section, MyRaidissage As Cls_Ouverture.Enu_RaidissageLongi, MyRaid As struc_Raidisseur, hOuv As Double, yExc As Double, MyBrushSup As SolidBrush, Height As Single, hRef As Single, iOuv As Integer)
        Dim b As Single
        Dim Racine2 As Double
        Dim yFibre As Single
        Dim hSec, hSecInf As Double
        Dim hMemSup, hMemInf As Single
        Dim MyFont, MyFont1 As Font
        Dim MyPenBlack As Pen
        Dim MyPenPointille As Pen
        Dim bSec, bR, hInf As Single
        Dim bW_s, b0W_s As Single
        Dim hDalle As Double
        Dim lLongInfExtr As Boolean
        Dim yInfref As Double
        Dim yRef As Double
        Dim hTxU As Single = hRef * MySection.Ht / Height

        Racine2 = Math.Sqrt(2)
        bW_s = MySection.Bf
        b0W_s = MySection.Tw
        MyPenBlack = New Pen(Color.Black)
        ' on détermine ici l'écartement relatif qui sera utilisé pour représenter la poutre
        b = bW_s / 10

        MyFont1 = New Font(MyPolice, TaillePoliceLegendeNDC)
        MyFont = New Font(MyPolice, TaillePoliceLegendeNDC, FontStyle.Italic)
        MyPenPointille = New Pen(Color.Black, 0.75)

        yFibre = hOuv / 2
        hSec = MySection.Ht / 2
        hSecInf = hSec
        hMemSup = hSec - yFibre - yExc
        hMemInf = hSec - yFibre + yExc

        '------------------------------------


        MySection.DrawTeInSection(MyGr, MyBrushSup, MyParAff, True, hMemSup, yFibre + yExc)
        MySection.DrawTeInSection(MyGr, MyBrushSup, MyParAff, False, hMemInf, yFibre - yExc)

        AddTexte(MyGr, Brushes.Black, BlocNDC("CELLSECTION") & " " & Format(iOuv + 1, "0"), MyFont, 0, -hSecInf - 6 * hTxU, MyParAff, HorizontalAlignment.Center, VerticalAlignement.Bottom)

        AddRectangle(MyGr, MyPenBlack, -b0W_s / 2, -yFibre + yExc, b0W_s / 2, yFibre + yExc, MyParAff)
        If MyRaidissage <> Cls_Ouverture.Enu_RaidissageLongi.NonRaidie Then
            ' dans le cas des ouvertures CELLULERAIDIE, il faut conserver le remplissage et passer juste
            ' au-dessus
            hDalle = 1
            lLongInfExtr = True

            ' The first pass draws the stiffener pair on the right side (hDalle = 1); a second
            ' pass with hDalle = -1 mirrors them to the left unless the stiffening is SingleSided.
            While lLongInfExtr
                yInfref = MySection.Ht - (hSec - yFibre - yExc) + MyRaid.tSl * (1 + Racine2) / 2
                yInfref = hOuv / 2 + MyRaid.tSl * (1 + Racine2) / 2 + yExc
                AddRectanglePlein(MyGr, MyBrushSup, MyPenBlack, hDalle * b0W_s / 2, yInfref - MyRaid.tSl / 2, hDalle * (b0W_s / 2 + MyRaid.bSl), yInfref + MyRaid.tSl / 2, MyParAff, True, True)
                yInfref = -hOuv / 2 - MyRaid.tSl * (1 + Racine2) / 2 + yExc
                AddRectanglePlein(MyGr, MyBrushSup, MyPenBlack, hDalle * b0W_s / 2, yInfref - MyRaid.tSl / 2, hDalle * (b0W_s / 2 + MyRaid.bSl), yInfref + MyRaid.tSl / 2, MyParAff, True, True)
                If MyRaidissage = Cls_Ouverture.Enu_RaidissageLongi.SingleSided Then
                    lLongInfExtr = False
                Else
                    If hDalle = 1 Then hDalle = -1 Else lLongInfExtr = False
                End If
            End While
            ' bR is how far the stiffener reaches from the web centre, so the dimension lines are
            ' drawn outside the wider of the flange and the stiffener.
            bR = MyRaid.bSl + b0W_s / 2
        Else
            bR = 0
        End If

        ' toutes les cotations sont par rapport à bSec
        ' largeur de la poutre (2 cotations)
        bSec = Math.Max(bW_s / 2, bR) + b
        AddFleche(MyGr, MyPenPointille, bSec, -yFibre + yExc, bSec, yFibre + yExc, MyParAff, True, True)
        AddTexteVertical(MyGr, Brushes.Black, GetStringNoUnit(2 * yFibre, Enu_TypeVariable.Dimension), MyFont1, bSec, yExc, MyParAff, HorizontalAlignment.Center, VerticalAlignement.Bottom)

        bSec = Math.Max(bW_s / 2, bR) + b
        AddLigne(MyGr, MyPenPointille, b0W_s / 2 + b / 2, (yFibre + yExc), bSec + b / 2, (yFibre + yExc), MyParAff)
        AddLigne(MyGr, MyPenPointille, bW_s / 2 + b / 2, hSec, bSec + b / 2, hSec, MyParAff)
        AddFleche(MyGr, MyPenPointille, bSec, hSec, bSec, (yFibre + yExc), MyParAff, True, True)
        AddTexteVertical(MyGr, Brushes.Black, GetStringNoUnit(hMemSup, Enu_TypeVariable.Dimension), MyFont1, bSec, (hSec + yFibre + yExc) / 2, MyParAff, HorizontalAlignment.Center, VerticalAlignement.Bottom)

        bSec = Math.Max(bW_s / 2, bR) + b
        AddLigne(MyGr, MyPenPointille, b0W_s / 2 + b / 2, (-yFibre + yExc), bSec + b / 2, (-yFibre + yExc), MyParAff)
        AddLigne(MyGr, MyPenPointille, bW_s / 2 + b / 2, -hSecInf, bSec + b / 2, -hSecInf, MyParAff)
        AddFleche(MyGr, MyPenPointille, bSec, -hSecInf, bSec, -yFibre + yExc, MyParAff, True, True)
        AddTexteVertical(MyGr, Brushes.Black, GetStringNoUnit(hMemInf, Enu_TypeVariable.Dimension), MyFont1, bSec, -(hSecInf + yFibre - yExc) / 2, MyParAff, HorizontalAlignment.Center, VerticalAlignement.Bottom)

        If MyRaidissage <> Cls_Ouverture.Enu_RaidissageLongi.NonRaidie Then
            ' ---------------------------------
            bSec = b + b0W_s / 2
            yRef = MyRaid.tSl * Racine2 / 2
            AddFleche(MyGr, MyPenPointille, bSec, yExc + yFibre + yRef, bSec, yExc - yFibre - yRef, MyParAff, True, True)
            AddTexteVertical(MyGr, Brushes.Black, GetStringNoUnit(2 * (yFibre + yRef), Enu_TypeVariable.Dimension), MyFont1, bSec, yExc, MyParAff, HorizontalAlignment.Center, VerticalAlignement.Bottom)

            ' largeur du raidisseur (ne présentant pas de décroissance verticale)
            ' traitement du premier raidisseur
            AddLigne(MyGr, MyPenPointille, bSec, yExc + yFibre + yRef, bSec, yExc + yFibre + yRef + MyRaid.tSl, MyParAff)
            AddFleche(MyGr, MyPenPointille, bSec, yExc + yFibre + yRef + MyRaid.tSl, bSec, yExc + yFibre + yRef + MyRaid.tSl * 3 / 2, MyParAff, True, False)
            AddTexte(MyGr, Brushes.Black, GetStringNoUnit(MyRaid.tSl, Enu_TypeVariable.Dimension), MyFont1, bSec, yExc + yFibre + yRef + MyRaid.tSl * 3 / 2, MyParAff, HorizontalAlignment.Left, VerticalAlignement.Bottom)

            ' The stiffener width dimension goes on the left for DoubleSided stiffening and on the
            ' right otherwise.
            If MyRaidissage = Cls_Ouverture.Enu_RaidissageLongi.DoubleSided Then
                hDalle = -1
            Else
                hDalle = 1
            End If
            hInf = yExc - yFibre + yRef
            AddLigne(MyGr, MyPenPointille, hDalle * (b0W_s / 2 + MyRaid.bSl), hInf - b / 2, hDalle * (b0W_s / 2 + MyRaid.bSl), hInf + b / 2, MyParAff)
            AddFleche(MyGr, MyPenPointille, hDalle * b0W_s / 2, hInf, hDalle * (b0W_s / 2 + MyRaid.bSl), hInf, MyParAff, True, True)
            AddTexte(MyGr, Brushes.Black, GetStringNoUnit(MyRaid.bSl, Enu_TypeVariable.Dimension), MyFont1, hDalle * (b0W_s / 2 + MyRaid.bSl / 2), hInf, MyParAff, HorizontalAlignment.Center, VerticalAlignement.Bottom)
        End If

        MyFont.Dispose()
        MyFont1.Dispose()
        MyPenBlack.Dispose()
        MyPenPointille.Dispose()

    End Sub

    ''' <summary>
    ''' Two section drawings side by side: the left half shows the plain section at the support side
    ''' (lGauche) or the other end, and the right half shows the cut through an opening, each with
    ''' dimensions. Heights come from the original or end values and from the first or middle
    ''' opening depending on Type. SmartBeam and isolated-opening beams use the upper section
    ''' mirrored, and composite beams add the slab.
    ''' </summary>
    Private Sub ImageSectionsStandard(MyGr As Graphics, MyBeam As Cls_Beam, xLeft As Single, yTop As Single, Width As Single, Height As Single, hRef As Single, lGauche As Boolean)

        Dim b1, b2, LongSup As Single
        Dim tF1, tF2, tW1, tW2, rC1, rC2, Ecart As Single
        Dim hInf As Single
        Dim hMemInf_s, hMemInf_i As Single
        Dim hSupSup, hSupInf As Single
        Dim MyBrushSup As SolidBrush
        Dim MyBrushInf As SolidBrush
        Dim MyFont As Font
        Dim MyFont1 As Font
        Dim MyPenDalle As Pen
        Dim MyPenPointille As Pen
        Dim MyStrucSec(1) As strAffichage
        Dim MyStrucSecOuv(1) As strAffichage
        Dim bOuv, hOuv As Single
        Dim lCorniere, lConifie As Boolean
        Dim bInfAff, bSupAff As Single ' largeurs de la section ramenées à la hauteur HTxt, affichée sur les notes de calculs

        Dim hTxU As Single = hRef * MyBeam.HauteurOri / Height


        Dim hInfAff As Single ' hauteur affichée sur la note de calcul
        Dim hSupAff As Single ' hauteur affichée sur la note de calcul

        Dim bSectInf As Single
        Dim lNoteLW0 As Boolean
        Dim lSmartBeam As Boolean
        Dim lMixte As Boolean
        Dim hEspace As Single = 6 * hTxU
        Dim Remplissage As Cls_Ouverture.Enu_Remplissage
        Dim yTexte As Single
        Dim iOuv As Integer

        lSmartBeam = MyBeam.Decoupe = Cls_Beam.Enu_TypeDecoupe.SmartBeam
        lNoteLW0 = MyBeam.Decoupe = Cls_Beam.Enu_TypeDecoupe.IsolatedWebOpening
        lMixte = MyBeam.EstPoutreMixte

        MyFont = New Font(MyPolice, TaillePoliceLegendeNDC)
        MyFont1 = New Font(MyPolice, TaillePoliceLegendeNDC, FontStyle.Italic)

        MyPenDalle = New Pen(Color.Black, 0.75)
        MyPenPointille = New Pen(Color.Black, 0.75)
        MyPenPointille.DashStyle = Drawing2D.DashStyle.DashDot

        b1 = MyBeam.SectionSup.Bf
        b2 = MyBeam.SectionInf.Bf
        tF1 = MyBeam.SectionSup.Tf
        tF2 = MyBeam.SectionInf.Tf
        tW1 = MyBeam.SectionSup.Tw
        tW2 = MyBeam.SectionInf.Tw
        rC1 = MyBeam.SectionSup.Rc
        rC2 = MyBeam.SectionInf.Rc

        ' Spacing unit for all dimension lines, a tenth of the wider flange; for example, flanges
        ' of 200 and 300 give 30.
        Ecart = Math.Max(b1, b2) / 10

        Select Case MyBeam.Type
            Case 1, 4, 5, 8, 9
                lCorniere = False
            Case Else
                lCorniere = True
        End Select

        If lCorniere Then
            If lGauche Then
                hMemInf_s = MyBeam.HMembInfOri
                hSupInf = MyBeam.HauteurOri - MyBeam.HMembInfOri
                If MyBeam.Ouvertures.Count > 0 Then
                    hMemInf_i = MyBeam.HauteurMembInf(MyBeam.Ouvertures(0).xPos)        ' 11
                    hSupSup = MyBeam.HauteurPoutre(MyBeam.Ouvertures(0).xPos) - hMemInf_i       ' 11 bis
                    iOuv = 0
                End If
            Else
                hMemInf_s = MyBeam.HMembInfExt
                hSupInf = MyBeam.HauteurExt - MyBeam.HMembInfExt
                If MyBeam.Ouvertures.Count > 0 Then
                    If MyBeam.Type = 2 Then
                        iOuv = MyBeam.Ouvertures.Count - 1
                    Else
                        ' Middle opening for types other than 2: CInt rounds half to even, so 6
                        ' openings give index 2 and 5 openings give CInt(1.5) = 2.
                        iOuv = CInt(MyBeam.Ouvertures.Count / 2 - 1)
                    End If
                    hMemInf_i = hMemInf_s
                    hSupSup = hSupInf
                    hMemInf_i = MyBeam.HauteurMembInf(MyBeam.Ouvertures(iOuv).xPos)     ' 11
                    hSupSup = MyBeam.HauteurPoutre(MyBeam.Ouvertures(iOuv).xPos) - hMemInf_i    ' 11 bis
                End If
            End If
        Else
            hMemInf_s = MyBeam.HMembInfOri
            hSupInf = MyBeam.HauteurOri - MyBeam.HMembInfOri
            hMemInf_i = hMemInf_s
            hSupSup = hSupInf
            If lNoteLW0 Then
                iOuv = 0
            Else
                iOuv = 0
            End If
        End If

        If MyBeam.Ouvertures.Count > 0 Then
            ' Ring dimensions are used only for stiffened cells (CELLULERAIDIE) on beams that are
            ' not isolated web openings.
            lConifie = (Not (MyBeam.Decoupe = Cls_Beam.Enu_TypeDecoupe.IsolatedWebOpening)) And (MyBeam.Ouvertures(iOuv).Remplissage = Cls_Ouverture.Enu_Remplissage.CELLULERAIDIE)
            If lConifie Then
                bOuv = MyBeam.RingWidth
                hOuv = MyBeam.RingEp
            Else
                bOuv = 0
                hOuv = 0
            End If
            Remplissage = MyBeam.Ouvertures(iOuv).Remplissage
        Else
            lConifie = False
            bOuv = 0
            hOuv = 0
        End If

        ' The box is the wider half flange plus two spacing units and one text height on each
        ' side, so the side dimensions fit.
        bSupAff = Math.Max(b1 / 2, b2 / 2) + Ecart * 2 + hTxU
        bInfAff = -Math.Max(b1 / 2, b2 / 2) - Ecart * 2 - hTxU

        If lCorniere Then
            hInfAff = Math.Max(MyBeam.HauteurOri - MyBeam.HMembInfOri, MyBeam.HauteurExt - MyBeam.HMembInfExt) + Ecart + hTxU
            hSupAff = -Math.Max(MyBeam.HMembInfOri, MyBeam.HMembInfExt) - hEspace
        Else
            hInfAff = Math.Max(hSupInf, hSupSup) + Ecart + hTxU
            hSupAff = -Math.Max(hMemInf_s, hMemInf_i) - hEspace
        End If

        LongSup = hInfAff - hSupAff

        ' Symmetric case: the lower section is replaced by the upper one, the section is centred
        ' on its mid-height, and the box is recomputed from the upper flange alone.
        If lSmartBeam Or lNoteLW0 Then
            b2 = b1
            tF2 = tF1
            tW2 = tW1
            rC2 = rC1
            hSupInf = MyBeam.SectionSup.Ht / 2
            hMemInf_s = hSupInf
            Ecart = b1 / 10

            bSupAff = b1 / 2 + Ecart * 2 + hTxU
            bInfAff = -b1 / 2 - Ecart * 2 - hTxU

            hInfAff = hSupInf + Ecart + hTxU
            hSupAff = -hMemInf_s - hEspace

            LongSup = hInfAff - hSupAff
        End If

        If lMixte Then
            hInfAff = hInfAff + MyBeam.Dalle.Epaisseur
            bSupAff = bSupAff + b1 / 2
            bInfAff = bInfAff - b1 / 2
            LongSup = hInfAff - hSupAff
        End If

        MyBrushSup = New SolidBrush(Color.LightGray)
        MyBrushInf = New SolidBrush(Color.LightGray)
        ParametresAffichage(MyStrucSec(0), bInfAff, hSupAff, bSupAff - bInfAff, LongSup, Width / 2, Height, xLeft, yTop)

        If lSmartBeam Or lNoteLW0 Then
            MyBeam.SectionSup.DrawSectionNue(MyGr, MyBrushSup, MyStrucSec(0), True)
        Else
            MyBeam.SectionInf.DrawTeInSection(MyGr, MyBrushInf, MyStrucSec(0), False, hMemInf_s, 0)
            MyBeam.SectionSup.DrawTeInSection(MyGr, MyBrushSup, MyStrucSec(0), True, hSupInf, 0)
        End If

        ' The caption sits under the section by at least six text heights or two spacing units
        ' plus two text heights, whichever is more.
        yTexte = -hMemInf_s - Math.Max(6 * hTxU, 2 * (Ecart + hTxU))

        If lCorniere Then
            If lGauche Then
                AddTexte(MyGr, Brushes.Black, BlocNDC("LEFTPOSTSECT"), MyFont1, 0, yTexte, MyStrucSec(0), HorizontalAlignment.Center, VerticalAlignement.Bottom)
            Else
                If MyBeam.Type = 2 Then
                    AddTexte(MyGr, Brushes.Black, BlocNDC("RIGHTPOSTSECT"), MyFont1, 0, yTexte, MyStrucSec(0), HorizontalAlignment.Center, VerticalAlignement.Bottom)
                Else
                    AddTexte(MyGr, Brushes.Black, BlocNDC("MIDPOSTSECT"), MyFont1, 0, yTexte, MyStrucSec(0), HorizontalAlignment.Center, VerticalAlignement.Bottom)
                End If
            End If
        Else
            AddTexte(MyGr, Brushes.Black, BlocNDC("POSTSECTION"), MyFont1, 0, yTexte, MyStrucSec(0), HorizontalAlignment.Center, VerticalAlignement.Bottom)
        End If

        ' Overall height dimension on the left, just outside the wider flange.
        bSectInf = -Ecart - Math.Max(b1, b2) / 2

        AddLigne(MyGr, MyPenDalle, -b1 / 2 - Ecart / 2, hSupInf, bSectInf - Ecart / 2, hSupInf, MyStrucSec(0))
        AddLigne(MyGr, MyPenDalle, -b2 / 2 - Ecart / 2, -hMemInf_s, bSectInf - Ecart / 2, -hMemInf_s, MyStrucSec(0))
        AddFleche(MyGr, MyPenDalle, bSectInf, -hMemInf_s, bSectInf, hSupInf, MyStrucSec(0), True, True)
        AddTexteVertical(MyGr, Brushes.Black, GetStringNoUnit(hSupInf + hMemInf_s, Enu_TypeVariable.Dimension), MyFont, bSectInf, 0, MyStrucSec(0), HorizontalAlignment.Center, VerticalAlignement.Bottom)

        ' largeur des semelles au-dessus et au-dessous de la section
        hInf = Ecart + hSupInf
        AddLigne(MyGr, MyPenDalle, -b1 / 2, hInf - Ecart / 2, -b1 / 2, hInf + Ecart / 2, MyStrucSec(0))
        AddLigne(MyGr, MyPenDalle, b1 / 2, hInf - Ecart / 2, b1 / 2, hInf + Ecart / 2, MyStrucSec(0))
        AddFleche(MyGr, MyPenDalle, -b1 / 2, hInf, b1 / 2, hInf, MyStrucSec(0), True, True)
        AddTexte(MyGr, Brushes.Black, GetStringNoUnit(b1, Enu_TypeVariable.Dimension), MyFont, 0, hInf, MyStrucSec(0), HorizontalAlignment.Center, VerticalAlignement.Bottom)

        hInf = -Ecart - hMemInf_s - hTxU
        AddLigne(MyGr, MyPenDalle, -b2 / 2, hInf - Ecart / 2, -b2 / 2, hInf + Ecart / 2, MyStrucSec(0))
        AddLigne(MyGr, MyPenDalle, b2 / 2, hInf - Ecart / 2, b2 / 2, hInf + Ecart / 2, MyStrucSec(0))
        AddFleche(MyGr, MyPenDalle, -b2 / 2, hInf, b2 / 2, hInf, MyStrucSec(0), True, True)
        AddTexte(MyGr, Brushes.Black, GetStringNoUnit(b2, Enu_TypeVariable.Dimension), MyFont, 0, hInf, MyStrucSec(0), HorizontalAlignment.Center, VerticalAlignement.Bottom)

        ' hauteurs:
        ' hauteur de la membrure sup
        bSectInf = -(Math.Min(b1, b2) / 2 - Ecart)
        AddFleche(MyGr, MyPenDalle, bSectInf, hSupInf - tF1, bSectInf, -hMemInf_s + tF2, MyStrucSec(0), True, True)
        AddTexteVertical(MyGr, Brushes.Black, GetStringNoUnit(hSupInf + hMemInf_s - tF2 - tF1, Enu_TypeVariable.Dimension), MyFont, bSectInf, 0, MyStrucSec(0), HorizontalAlignment.Center, VerticalAlignement.Bottom)

        ' Split heights above and below the web centre, shown only for sections that are not
        ' symmetric.
        If Not (lSmartBeam Or lNoteLW0) Then
            ' on affiche pas ça pour les notes LWO
            bSectInf = Math.Min(b1, b2) / 2 + Ecart
            AddLigne(MyGr, MyPenDalle, b1 / 2 + Ecart / 2, hSupInf, bSectInf + Ecart / 2, hSupInf, MyStrucSec(0))
            AddLigne(MyGr, MyPenDalle, b2 / 2 + Ecart / 2, -hMemInf_s, bSectInf + Ecart / 2, -hMemInf_s, MyStrucSec(0))

            AddLigne(MyGr, MyPenDalle, Math.Max(tW2, tW1) / 2 + Ecart / 2, 0, bSectInf + Ecart / 2, 0, MyStrucSec(0))
            AddFleche(MyGr, MyPenDalle, bSectInf, 0, bSectInf, hSupInf, MyStrucSec(0), True, True)
            AddFleche(MyGr, MyPenDalle, bSectInf, 0, bSectInf, -hMemInf_s, MyStrucSec(0), True, True)

            AddTexteVertical(MyGr, Brushes.Black, GetStringNoUnit(hSupInf, Enu_TypeVariable.Dimension), MyFont, bSectInf, hSupInf / 2, MyStrucSec(0), HorizontalAlignment.Center, VerticalAlignement.Bottom)

            AddTexteVertical(MyGr, Brushes.Black, GetStringNoUnit(hMemInf_s, Enu_TypeVariable.Dimension), MyFont, bSectInf, -hMemInf_s / 2, MyStrucSec(0), HorizontalAlignment.Center, VerticalAlignement.Bottom)
        End If

        If lMixte Then
            MyBeam.Dalle.DrawInSection(MyGr, MyStrucSec(0), MyPenPointille, hSupInf, b1 * 1.5)
        End If

        ' Right half: the same box, shifted by half the width, for the cut through opening iOuv.
        If MyBeam.Ouvertures.Count > 0 Then
            ParametresAffichage(MyStrucSecOuv(0), bInfAff, hSupAff, bSupAff - bInfAff, LongSup, Width / 2, Height, xLeft + Width / 2, yTop)

            If lNoteLW0 Then
                iOuv = 0
                AfficheImageSectionOuvLWO(MyGr, MyStrucSecOuv(0),
                                          MyBeam.SectionSup,
                                          MyBeam.Ouvertures(iOuv).RaidissageLongi,
                                          MyBeam.Ouvertures(iOuv).Raidisseur,
                                          MyBeam.Ouvertures(iOuv).Hauteur,
                                          MyBeam.Ouvertures(iOuv).Excentrement(MyBeam.SectionSup.Ht / 2),
                                           MyBrushSup, Height, hRef, iOuv)
                If lMixte Then MyBeam.Dalle.DrawInSection(MyGr, MyStrucSecOuv(0), MyPenPointille, hSupInf, b1 * 1.5)
            Else
                Dim yOuvSup, yOuvInf As Single
                If lNoteLW0 Then
                    yOuvSup = MyBeam.Ouvertures(iOuv).Hauteur / 2
                    yOuvInf = MyBeam.Ouvertures(iOuv).yPos - MyBeam.HauteurOri / 2
                Else
                    yOuvSup = MyBeam.Ouvertures(iOuv).Diametre / 2
                    yOuvInf = 0
                End If
                If lSmartBeam Or lNoteLW0 Then
                    MyBeam.SectionSup.DrawTeInSection(MyGr, MyBrushSup, MyStrucSecOuv(0), True, hSupSup - yOuvSup - yOuvInf, yOuvSup + yOuvInf)
                    MyBeam.SectionSup.DrawTeInSection(MyGr, MyBrushSup, MyStrucSecOuv(0), False, hMemInf_i - yOuvSup + yOuvInf, yOuvSup - yOuvInf)
                    ' Closed cells are drawn as a filled web, open cells as an outlined web, and
                    ' stiffened cells as the ring outline with its two filled plates.
                    Select Case Remplissage
                        Case Cls_Ouverture.Enu_Remplissage.CELLULEFERMEE
                            AddRectanglePlein(MyGr, MyBrushSup, Pens.Black, -tW1 / 2, -yOuvSup + yOuvInf, tW1 / 2, yOuvSup + yOuvInf, MyStrucSecOuv(0), True, True)
                        Case Cls_Ouverture.Enu_Remplissage.CELLULEOUVERTE
                            AddRectangle(MyGr, Pens.Black, -tW1 / 2, -yOuvSup + yOuvInf, tW1 / 2, yOuvSup + yOuvInf, MyStrucSecOuv(0))
                        Case Cls_Ouverture.Enu_Remplissage.CELLULERAIDIE
                            AddRectangle(MyGr, Pens.Black, -bOuv / 2, yOuvSup - hOuv, bOuv / 2, -yOuvSup + hOuv, MyStrucSecOuv(0))
                            AddRectanglePlein(MyGr, MyBrushSup, Pens.Black, -bOuv / 2, yOuvSup, bOuv / 2, yOuvSup - hOuv, MyStrucSecOuv(0), True, True)
                            AddRectanglePlein(MyGr, MyBrushSup, Pens.Black, -bOuv / 2, -yOuvSup, bOuv / 2, -yOuvSup + hOuv, MyStrucSecOuv(0), True, True)
                    End Select
                Else
                    MyBeam.SectionSup.DrawTeInSection(MyGr, MyBrushSup, MyStrucSecOuv(0), True, hSupSup - yOuvSup, yOuvSup)
                    MyBeam.SectionInf.DrawTeInSection(MyGr, MyBrushInf, MyStrucSecOuv(0), False, hMemInf_i - yOuvSup, yOuvSup)
                    Select Case Remplissage
                        Case Cls_Ouverture.Enu_Remplissage.CELLULEFERMEE
                            Dim MoyRemplissage As Single
                            ' A closed cell on a two-section beam is filled with the average of
                            ' the two web thicknesses.
                            MoyRemplissage = (tW1 + tW2) / 2
                            AddRectanglePlein(MyGr, MyBrushSup, Pens.Black, -MoyRemplissage / 2, -yOuvSup, MoyRemplissage / 2, yOuvSup, MyStrucSecOuv(0), True, True)
                        Case Cls_Ouverture.Enu_Remplissage.CELLULEOUVERTE
                            AddRectangle(MyGr, Pens.Black, -tW1 / 2, 0, tW1 / 2, yOuvSup, MyStrucSecOuv(0))
                            AddRectangle(MyGr, Pens.Black, -tW2 / 2, 0, tW2 / 2, -yOuvSup, MyStrucSecOuv(0))
                        Case Cls_Ouverture.Enu_Remplissage.CELLULERAIDIE
                            ' on commence par tracer les cellules supérieures
                            AddRectangle(MyGr, Pens.Black, -bOuv / 2, yOuvSup - hOuv, bOuv / 2, -yOuvSup + hOuv, MyStrucSecOuv(0))
                            ' on continue par tracer les cellules inférieures
                            AddRectanglePlein(MyGr, MyBrushSup, Pens.Black, -bOuv / 2, yOuvSup, bOuv / 2, yOuvSup - hOuv, MyStrucSecOuv(0), True, True)
                            AddRectanglePlein(MyGr, MyBrushSup, Pens.Black, -bOuv / 2, -yOuvSup, bOuv / 2, -yOuvSup + hOuv, MyStrucSecOuv(0), True, True)
                    End Select
                End If
                AddTexte(MyGr, Brushes.Black, BlocNDC("CELLSECTION") & " " & Format(iOuv + 1, "0"), MyFont1, 0, -hMemInf_s - 6 * hTxU, MyStrucSecOuv(0), HorizontalAlignment.Center, VerticalAlignement.Bottom)

                bSectInf = -Ecart - Math.Max(b1, b2) / 2

                AddLigne(MyGr, MyPenDalle, -b1 / 2 - Ecart / 2, hSupSup, bSectInf - Ecart / 2, hSupSup, MyStrucSecOuv(0))
                AddLigne(MyGr, MyPenDalle, -b2 / 2 - Ecart / 2, -hMemInf_i, bSectInf - Ecart / 2, -hMemInf_i, MyStrucSecOuv(0))
                AddFleche(MyGr, MyPenDalle, bSectInf, -hMemInf_i, bSectInf, hSupSup, MyStrucSecOuv(0), True, True)
                AddTexteVertical(MyGr, Brushes.Black, GetStringNoUnit(hSupSup + hMemInf_i, Enu_TypeVariable.Dimension), MyFont, bSectInf, 0, MyStrucSecOuv(0), HorizontalAlignment.Center, VerticalAlignement.Bottom)

                bSectInf = -Math.Min(b1, b2) / 2 + Ecart
                ' Clear web height between the root radii of the two flanges in the cut.
                AddLigne(MyGr, MyPenDalle, bSectInf - Ecart / 2, (hSupSup - rC1 - tF1), -tW1 / 2 - Ecart / 2, (hSupSup - rC1 - tF1), MyStrucSecOuv(0))
                AddLigne(MyGr, MyPenDalle, bSectInf - Ecart / 2, (-hMemInf_i + rC2 + tF2), -tW2 / 2 - Ecart / 2, (-hMemInf_i + rC2 + tF2), MyStrucSecOuv(0))

                AddFleche(MyGr, MyPenDalle, bSectInf, hSupSup - tF1 - rC1, bSectInf, -hMemInf_i + tF2 + rC2, MyStrucSecOuv(0), True, True)

                AddTexteVertical(MyGr, Brushes.Black, GetStringNoUnit(hSupSup + hMemInf_i - tF2 - tF1 - rC1 - rC2, Enu_TypeVariable.Dimension), MyFont, bSectInf, 0, MyStrucSecOuv(0), HorizontalAlignment.Center, VerticalAlignement.Bottom)

                ' Opening height dimension next to the web, centred on the opening's vertical
                ' offset.
                bSectInf = Ecart + Math.Max(tW1, tW2) / 2
                AddFleche(MyGr, MyPenDalle, bSectInf, -yOuvSup + yOuvInf, bSectInf, yOuvSup + yOuvInf, MyStrucSecOuv(0), True, True)
                AddTexteVertical(MyGr, Brushes.Black, GetStringNoUnit(2 * yOuvSup, Enu_TypeVariable.Dimension), MyFont, bSectInf, yOuvInf, MyStrucSecOuv(0), HorizontalAlignment.Center, VerticalAlignement.Bottom)

                bSectInf = b1 / 2 + Ecart
                AddLigne(MyGr, MyPenDalle, tW1 / 2 + Ecart / 2, yOuvSup + yOuvInf, bSectInf + Ecart / 2, yOuvSup + yOuvInf, MyStrucSecOuv(0))
                AddLigne(MyGr, MyPenDalle, b1 / 2 + Ecart / 2, hSupSup, bSectInf + Ecart / 2, hSupSup, MyStrucSecOuv(0))
                AddFleche(MyGr, MyPenDalle, bSectInf, hSupSup, bSectInf, yOuvSup + yOuvInf, MyStrucSecOuv(0), True, True)
                AddTexteVertical(MyGr, Brushes.Black, GetStringNoUnit(hSupSup - yOuvSup - yOuvInf, Enu_TypeVariable.Dimension), MyFont, bSectInf, (hSupSup + yOuvSup + yOuvInf) / 2, MyStrucSecOuv(0), HorizontalAlignment.Center, VerticalAlignement.Bottom)

                bSectInf = b2 / 2 + Ecart
                AddLigne(MyGr, MyPenDalle, tW2 / 2 + Ecart / 2, -yOuvSup + yOuvInf, bSectInf + Ecart / 2, -yOuvSup + yOuvInf, MyStrucSecOuv(0))
                AddLigne(MyGr, MyPenDalle, b2 / 2 + Ecart / 2, -hMemInf_i, bSectInf + Ecart / 2, -hMemInf_i, MyStrucSecOuv(0))
                AddFleche(MyGr, MyPenDalle, bSectInf, -hMemInf_i, bSectInf, -yOuvSup + yOuvInf, MyStrucSecOuv(0), True, True)
                AddTexteVertical(MyGr, Brushes.Black, GetStringNoUnit(hMemInf_i - yOuvSup + yOuvInf, Enu_TypeVariable.Dimension), MyFont, bSectInf, -(hMemInf_i + yOuvSup - yOuvInf) / 2, MyStrucSecOuv(0), HorizontalAlignment.Center, VerticalAlignement.Bottom)

                ' Composite beams also show the slab and its thickness on the opening side.
                If lMixte Then
                    MyBeam.Dalle.DrawInSection(MyGr, MyStrucSecOuv(0), MyPenPointille, hSupInf, b1 * 1.5)

                    bSectInf = -Ecart - Math.Max(b1, b2) / 2
                    AddFleche(MyGr, MyPenDalle, bSectInf, hSupInf, bSectInf, hSupInf + MyBeam.Dalle.Epaisseur, MyStrucSecOuv(0), True, True)
                    AddTexteVertical(MyGr, Brushes.Black, GetStringNoUnit(MyBeam.Dalle.Epaisseur, Enu_TypeVariable.Dimension), MyFont, bSectInf, hSupInf + MyBeam.Dalle.Epaisseur / 2, MyStrucSecOuv(0), HorizontalAlignment.Center, VerticalAlignement.Bottom)

                End If
            End If
        End If

        ' Releases the brushes, fonts and pens made at the start of the method.
        MyBrushSup.Dispose()
        MyBrushInf.Dispose()
        MyFont.Dispose()
        MyFont1.Dispose()
        MyPenDalle.Dispose()
        MyPenPointille.Dispose()
    End Sub

    ''' <summary>
    ''' Draws a catalogue section centred on its origin in a box with a margin of twice the flange
    ''' thickness on every side. Example: Bf 200, Ht 400 and Tf 15 give a margin of 30, x from -130
    ''' to 130 and y from -230 to 230.
    ''' </summary>
    Private Sub DrawCataloguDansRapport(MyGr As Graphics, MySection As Cls_Section, sWI As Single, sHI As Single, xLeft As Single, yTop As Single)
        ' on commence par afficher la section vierge référencée par son code. Il faut dans ce cas
        ' calculer les dimensions du bounding Box.

        Dim HBBox As Single = 2 * Math.Max(MySection.Tf, MySection.Tf)
        Dim xLeftP As Single
        Dim xRightP As Single
        Dim yBotP As Single
        Dim yTopP As Single
        Dim MyParamAffichage As strAffichage

        xLeftP = Math.Max(MySection.Bf, MySection.Bf) / 2
        xLeftP += HBBox
        xRightP = -xLeftP

        yBotP = -MySection.Ht / 2 - HBBox
        yTopP = MySection.Ht / 2 + HBBox

        ParametresAffichage(MyParamAffichage, xRightP, yBotP, xLeftP - xRightP, yTopP - yBotP, sWI, sHI, xLeft, yTop)
        MySection.DrawSectionCatalogue(MyGr, sHI, sWI, MyParamAffichage, HBBox, "", "Cata", xLeft, yTop)

    End Sub

End Class
