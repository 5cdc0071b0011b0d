Option Explicit On

Imports System.Math

Partial Public Class Frm_DecoupeHVariable
    Inherits System.Windows.Forms.Form

#Region "Declarations"

#End Region

#Region "Calcul"

    ''' <summary>
    ''' Each GestionErreurTextBox call returns its verdict through lValid, and the verdicts are
    ''' ANDed into lResU. All fields are still checked after a failure, so every faulty box gets its
    ''' own error mark. The optional inputs are checked only when chk_Options is ticked, and then
    ''' only the one whose radio button is selected.
    ''' </summary>
    Private Function ValideSaisieAssistant() As Boolean
        Dim lValid As Boolean, lResU As Boolean = True
        Dim sResU As Single
        GestionErreurTextBox(Me.txt_WPortee, Me.tab_ErrP(Enu_Variables.Portee), _
                             PORTEEMINI, True, PORTEEMAXI, True, kUnitLongueur(indUnitLongueur), _
                             lValid, "L", BlocMessage("ERRVALEUR"), BlocMessage("ERRVALNUM"), _
                             BlocMessage("ERRVALHLIM"), tabUnitLongueur(indUnitLongueur), sResU)
        ' lValid is overwritten by the next call, so it must be folded into lResU right after each
        ' check.
        lResU = lResU And lValid

        'Hauteur O mini de la paire


        GestionErreurTextBox(Me.txt_WHauteur0, Me.tab_ErrP(Enu_Variables.HauteurO), _
                             Me.DecoupeK, True, 2 * Me.MyBeam.SectionSup.Ht, True, kUnitLongueur(indUnitDimensions), _
                             lValid, "HO", BlocMessage("ERRVALEUR"), BlocMessage("ERRVALNUM"), _
                             BlocMessage("ERRVALHLIM"), tabUnitLongueur(indUnitDimensions), sResU)
        lResU = lResU And lValid

        ' The end height uses the same range as the origin height: from DecoupeK up to twice the
        ' section height Ht, in dimension units.
        GestionErreurTextBox(Me.txt_WHauteurE, Me.tab_ErrP(Enu_Variables.HauteurE), _
                             Me.DecoupeK, True, 2 * Me.MyBeam.SectionSup.Ht, True, kUnitLongueur(indUnitDimensions), _
                             lValid, "HE", BlocMessage("ERRVALEUR"), BlocMessage("ERRVALNUM"), _
                             BlocMessage("ERRVALHLIM"), tabUnitLongueur(indUnitDimensions), sResU)

        lResU = lResU And lValid

        If Me.chk_Options.Checked Then
            If Me.opt_DiametreImpose.Checked Then
                ' Only the lower limit DIAMETREMINI is given with its flag True. The upper value
                ' is passed as 0 with its flag False.
                GestionErreurTextBox(Me.txt_WDiametre, Me.tab_ErrP(Enu_Variables.Diametre), _
                         DIAMETREMINI, True, 0, False, kUnitLongueur(indUnitDimensions), _
                         lValid, "A0", BlocMessage("ERRVALEUR"), BlocMessage("ERRVALNUM"), _
                         BlocMessage("ERRVALHLIM"), tabUnitLongueur(indUnitDimensions), sResU)
                lResU = lResU And lValid
            ElseIf Me.opt_EntraxeImpose.Checked Then
                ' The smallest allowed spacing is DIAMETREMINI multiplied by ALPHAMINI.
                GestionErreurTextBox(Me.txt_WEntraxe, Me.tab_ErrP(Enu_Variables.Entraxe), _
                         DIAMETREMINI * ALPHAMINI, True, 0, False, kUnitLongueur(indUnitDimensions), _
                         lValid, "e", BlocMessage("ERRVALEUR"), BlocMessage("ERRVALNUM"), _
                         BlocMessage("ERRVALHLIM"), tabUnitLongueur(indUnitDimensions), sResU)
                lResU = lResU And lValid
            ElseIf Me.opt_WAlphaImpose.Checked Then
                ' Alpha has no unit, so it is converted with factor 1 and shown with an empty unit
                ' string.
                GestionErreurTextBox(Me.txt_WAlphaImpose, Me.tab_ErrP(Enu_Variables.Alpha), _
                         ALPHAMINI, True, ALPHAMAXI, True, 1, _
                         lValid, "Alpha", BlocMessage("ERRVALEUR"), BlocMessage("ERRVALNUM"), _
                         BlocMessage("ERRVALHLIM"), "", sResU)
                lResU = lResU And lValid
            End If
        End If
        Return lResU
    End Function

#End Region

#Region "Affichage Masse"

    ''' <summary>
    ''' Adds flange, fillet and web volumes for one sloped part and multiplies the total by
    ''' RHOACIER. The local MassePleine hides the field of the same name. Each flange is counted
    ''' once along the horizontal length hi and once along the sloped length le. The web is a
    ''' trapezoid of width sWidth whose clear heights are the two end heights less 2*Tf.
    ''' </summary>
    Private Function GetMassePleine() As Single
        Dim MassePleine As Single, hi As Single, he As Single, dalpha As Double, cosBeta As Double, sWidth As Single
        Dim sBf As Single, sTf As Single, sRc As Single, sTw As Single, nbLoops As Single, ho As Single, le As Single, Bc As Single, Lc As Single, MasseCorps As Single
        ho = CSng(Me.MyBeam.HauteurOri)
        he = CSng(Me.MyBeam.HauteurExt)
        If Me.lMonoPente Then
            sWidth = CSng(Me.MyBeam.PorteeH)
        Else
            sWidth = CSng(Me.MyBeam.PorteeH / 2)
        End If
        If Me.lMonoPente Then
            nbLoops = 1
        Else
            nbLoops = 2
        End If

        ' dalpha is half the slope angle, so 2*dalpha is the full slope. Example: ho=600, he=400,
        ' sWidth=2000 gives atan(0.1)≈0.0997, cosBeta≈0.995 and le≈2010.
        dalpha = Atan((ho - he) / sWidth) / 2
        cosBeta = Cos(2 * dalpha)

        sBf = CSng(Me.MyBeam.SectionSup.Bf)
        sTf = CSng(Me.MyBeam.SectionSup.Tf)
        sRc = CSng(Me.MyBeam.SectionSup.Rc)
        sTw = CSng(Me.MyBeam.SectionSup.Tw)

        hi = sWidth
        le = CSng(hi / cosBeta)
        Bc = nbLoops * (hi + le) * sBf * sTf
        Lc = nbLoops * (hi + le) * 0.8584073464102069 / 2 * sRc ^ 2
        ' Worked example: ho=600, he=400, Tf=10, Tw=8, sWidth=2000 gives 2000*(580+380)/2*8 =
        ' 7,680,000 per loop, before nbLoops and the density are applied.
        MasseCorps = nbLoops * sWidth * (ho - 2 * sTf + he - 2 * sTf) / 2 * sTw
        MassePleine = (Bc + Lc + MasseCorps) * RHOACIER
        Return MassePleine
    End Function

    ''' <summary>
    ''' Subtracts the steel removed by nbRef circular openings. Their diameters are spread linearly
    ''' from Dia01 to Dia0N. Example: nbRef=3, Dia01=300, Dia0N=400 gives 300, 350 and 400.
    ''' </summary>
    Private Function GetMasseCellulaire(ByVal MassePleine As Double, ByVal nbRef As Integer, ByVal Dia01 As Double, ByVal Dia0N As Double, ByVal Tw As Double) As Double
        Dim i As Integer, Diai As Single, masseOuv As Single = 0
        For i = 1 To nbRef
            Diai = CSng(If(nbRef > 1, ((i - 1) * Dia0N + (nbRef - i) * Dia01) / (nbRef - 1), Dia01))
            masseOuv += PI * Diai ^ 2 / 4 * Tw
        Next i
        ' nbRef covers only one half of a two-slope beam, so the removed mass is doubled to cover
        ' both halves.
        If Not Me.lMonoPente Then
            masseOuv = masseOuv * 2
        End If
        Return CSng(MassePleine - masseOuv * RHOACIER)
    End Function

#End Region

#Region "Affichage Solution"


    ''' <summary>
    ''' Fills the solution panel. nbRef comes first because the mass calculation needs it to pick
    ''' the last opening of the reference set. lBuild stays True for the whole update.
    ''' </summary>
    Private Sub AfficherMyBeamSolution()
        Dim i As Integer, sDev As Double
        Dim AlphaSolC As Double, AlphaSupC As Double, nbRef As Integer
        Dim alphaMax As Double
        Dim D01 As Double, D0N As Double, Espacement As Double, mOri As Double, mFin As Double
        Dim ExtremiteG As Double, ExtremiteD As Double
        Dim a0 As Double, aN As Double, w0 As Double, wN As Double, LRef As Double, LE As Double
        Dim CosBetaRef As Double()
        Dim tabValeurs1 As Double(), tabValeurs2 As Double()
        Dim tabCoord1 As Double(,), tabCoord2 As Double(,)
        Dim lGM2 As Boolean
        Dim lDecOffset As Double, hTe As Double, seTd As Double
        Dim masse As Double
        nbRef = NombreReference(Me.MyBeam)
        Me.lBuild = True
        Me.MassePleine = Me.GetMassePleine
        ' Assumes Ouvertures holds at least nbRef entries. The first and last reference openings
        ' set the range of interpolated diameters.
        If nbRef > 0 Then
            masse = Me.GetMasseCellulaire(Me.MassePleine, nbRef, Me.MyBeam.Ouvertures(0).Diametre, Me.MyBeam.Ouvertures(nbRef - 1).Diametre, Me.MyBeam.SectionSup.Tw)
        Else
            masse = Me.MassePleine
        End If


        Me.txt_SMasse.Text = Format(masse, "0.")
        Me.txt_SNombreO.Text = Format(Me.MyBeam.Ouvertures.Count, "0")

        ' Every result comes back through ByRef arguments. Only the lengths, cut data, angles and
        ' end widths are displayed below.
        Call ParametresDecoupePoutreHVariable(Me.MyBeam, AlphaSolC, AlphaSupC, D01, Espacement, ExtremiteD, ExtremiteG, seTd, i, a0, aN, lGM2, D0N, w0, wN, _
                                              mOri, LE, alphaMax, mFin, LRef, lDecOffset, tabValeurs1, tabValeurs2, CosBetaRef, tabCoord1, tabCoord2, sDev, hTe)


        ' The initial length shown is LE plus mFin.
        Me.txt_SLongueurInitiale.Text = GetStringNoUnit(LE + mFin, Enu_TypeVariable.Longueur)
        Me.txt_STraitDecoupe.Text = GetStringNoUnit(sDev, Enu_TypeVariable.Dimension)
        Me.txt_SHauteurTe.Text = GetStringNoUnit(hTe, Enu_TypeVariable.Dimension)
        ' Both angles come back in radians and are displayed in degrees with two decimals.
        Me.txt_SInclinaison.Text = Format(AlphaSupC * 180 / PI, "0.00")
        Me.txt_SInclinaisonSemelle.Text = Format(AlphaSolC * 180 / PI, "0.00")


        ' A computed end width is written only into boxes the user has not imposed. The symmetric
        ' box is filled only in symmetric mode. The left box is filled unless the left width is
        ' imposed, and the right box unless the right width is imposed.
        If Me.opt_SEndSymetric.Checked Then
            Me.txt_SEndSymetric.Text = GetStringNoUnit(w0, Enu_TypeVariable.Dimension)
        End If
        If Not Me.opt_SLeftEndImposed.Checked Then
            Me.txt_SEndLeft.Text = GetStringNoUnit(w0, Enu_TypeVariable.Dimension)
        End If
        If Not Me.opt_SRightEndImposed.Checked Then
            Me.txt_SEndRight.Text = GetStringNoUnit(wN, Enu_TypeVariable.Dimension)
        End If

        Me.lBuild = False

    End Sub

    ''' <summary>
    ''' For Type 3 only half the openings are counted. CInt rounds a half to the nearest even
    ''' number, so 5 openings give 2 and 7 give 4. Every other type uses the full count.
    ''' </summary>
    Private Function NombreReference(ByVal MyBeam As Cls_Beam) As Integer
        Select Case MyBeam.Type
            Case 3
                Return CInt(MyBeam.Ouvertures.Count / 2)
        End Select
        Return MyBeam.Ouvertures.Count
    End Function

    ''' <summary>
    ''' Clears the results while keeping whichever end width the user imposed. If the left is
    ''' imposed, only the right box is cleared, and the reverse. In symmetric mode neither side box
    ''' is cleared.
    ''' </summary>
    Private Sub EffaceTabSolution()
        Me.lBuild = True
        Me.txt_SMasse.Text = ""
        Me.txt_SNombreO.Text = ""
        Me.txt_SLongueurInitiale.Text = ""
        Me.txt_STraitDecoupe.Text = ""
        Me.txt_SHauteurTe.Text = ""
        Me.txt_SInclinaison.Text = ""
        Me.txt_SInclinaisonSemelle.Text = ""
        Me.txt_SEndSymetric.Text = ""

        If Me.opt_SLeftEndImposed.Checked Then
            Me.txt_SEndRight.Text = ""
        End If
        If Me.opt_SRightEndImposed.Checked Then
            Me.txt_SEndLeft.Text = ""
        End If
        Me.lBuild = False
    End Sub

#End Region

#Region "Graphic"

    ''' <summary>
    ''' Draws the cutting pattern only when chk_AfficherDecoupe is ticked and the beam has openings.
    ''' Otherwise it draws the beam. In both cases strProfil is then centred along the bottom edge.
    ''' </summary>
    Private Sub img_Main_Paint(ByVal sender As Object, ByVal e As System.Windows.Forms.PaintEventArgs) Handles img_Main.Paint
        Dim sWi As Single = Me.img_Main.ClientRectangle.Width
        Dim sHi As Single = Me.img_Main.ClientRectangle.Height
        Dim sPS As Single, sWS As Single

        If Me.chk_AfficherDecoupe.Checked And Me.MyBeam.Ouvertures.Count > 0 Then
            DrawDecoupeHVariable(e.Graphics, sWi, sHi, Me.MyBeam)
        Else
            Me.DrawSolution(e.Graphics, sWi, sHi)
        End If

        sWS = e.Graphics.MeasureString(Me.strProfil, MyFontCotation).Width
        sPS = e.Graphics.MeasureString(Me.strProfil, MyFontCotation).Height
        e.Graphics.DrawString(Me.strProfil, MyFontCotation, Brushes.Blue, CSng((sWi - sWS) / 2), sHi - sPS)
    End Sub

    ''' <summary>
    ''' The beam's envelope gives its x and z extents, and GetParametresAffichage maps that box onto
    ''' the picture size before FilledDrawBasic draws the beam.
    ''' </summary>
    Private Sub DrawSolution(ByVal MyGr As Graphics, ByVal sWi As Single, ByVal sHI As Single)
        Dim zMin As Single, zMax As Single, xMin As Single, xMax As Single, myparam As strAffichage
        With Me.MyBeam
            Call .ValeursEnveloppes(xMin, xMax, zMin, zMax, False)
            myparam = GetParametresAffichage(xMin, zMin, xMax - xMin, zMax - zMin, sWi, sHI)
            Me.MyBeam.FilledDrawBasic(MyGr, sHI, sWi, myparam, False, False, False, False, False, False, True, 0)
        End With
    End Sub

#End Region

#Region "Structure"

    Private Enum Enu_MontantExtremites As Integer
        MontantsEgaux = 0
        MontantOrigineImpose = 1
        MontantExtremiteImpose = 2
    End Enum

    ''' <summary>
    ''' These keys select the ErrorProvider in tab_ErrP that belongs to each input box.
    ''' </summary>
    Private Enum Enu_Variables As Integer
        Portee = 0
        HauteurO = 1
        HauteurE = 2
        Diametre = 3
        Diametre0 = 4
        DiametreE = 5
        Entraxe = 6
        Alpha = 7
        MontantOrigine = 8
        MontantExtremite = 9
    End Enum

    Public Structure struc_SolutionHVariable
        Public nbOuv As Integer
        Public Dia01 As Single, Dia0N As Single
        Public Espacement As Single
        Public Alpha As Single, wMontant As Single
        Public Variable As Single
        Public LRef As Single
        Public CosBetaN As Double
    End Structure

#End Region

End Class
