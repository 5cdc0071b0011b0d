Module Mod_ProprietesSectionsLWO
    'Propriétés des sections pour les calculs aux profilés formés à froid

    'Propriétés de la section avec prise en compte de la largeur efficace de la table

    Private LimiteClassesConsole2005() As Double = {9.0#, 10.0#, 14.0#}
    ''' <summary>
    ''' Class limits are multiples of epsilon in ascending order: c/t up to element 0 × epsilon is
    ''' class 1, up to element 1 is class 2, up to element 2 is class 3, and above that class 4. The
    ''' Console sets serve walls with one free edge, such as flange outstands, the tee web tip and
    ''' stiffener legs.
    ''' </summary>
    Private LimiteClassesConsole2020() As Double = {9.0#, 10.0#, 14.0#}
    ''' <summary>
    ''' Limits for walls held along both edges, used for the web stretch between flange and
    ''' stiffener.
    ''' </summary>
    Private LimiteClassesInterne2005() As Double = {33.0#, 38.0#, 42.0#}
    Private LimiteClassesInterne2020() As Double = {28.0#, 34.0#, 38.0#}


    ''' <summary>
    ''' Adds three strips as area × centroid depth: the flange BfEff × Tf at Tf/2, the fillet pair,
    ''' and the web (hTe − Tf) × Tw at its midpoint. Example with BfEff 0.2, Tf 0.01, Rc 0, Tw 0.01,
    ''' hTe 0.11: areas 0.002 and 0.001 give moments 0.00001 and 0.00006, so Aire is 0.003 and zGf ≈
    ''' 0.0233 below the flange face. Aire must be non-zero for the final division.
    ''' </summary>
    Sub ProprietesSectionTeLWO(MySection As Cls_Section, hTe As Double, BfEff As Double, ByRef Aire As Double, ByRef zGf As Double)
        'rôle    : détermine l'aire et l'abscisse du centre de gravité de la semelle supérieure

        Dim i As Integer
        Dim zGti(2) As Double
        Dim ai(2) As Double
        Dim MyMoment As Double
        Dim COEFZGCONGES As Double

        ' Fraction of Rc that sets the fillet centroid below the flange, as zGti(1) = Tf +
        ' COEFZGCONGES × Rc; the same factor recurs in every strip model below.
        COEFZGCONGES = 0.22336793894575213

        'Semelle
        ai(0) = BfEff * MySection.Tf
        zGti(0) = MySection.Tf / 2.0#

        'Congés
        ai(1) = 0.42920367320510344 * MySection.Rc ^ 2.0#
        zGti(1) = MySection.Tf + COEFZGCONGES * MySection.Rc

        'Ame
        ai(2) = (hTe - MySection.Tf) * MySection.Tw
        ' The web runs from depth Tf to hTe, so its centroid is the average of the two ends.
        zGti(2) = (hTe / 2 + MySection.Tf / 2.0#)

        'Position du centre de gravité par rapport à l'axe x' de la tôle
        MyMoment = 0.0#
        Aire = 0.0#
        For i = 0 To 2
            MyMoment = MyMoment + ai(i) * zGti(i)
            Aire = Aire + ai(i)
        Next i

        'Position du CG par rapport à la fibre supérieure
        zGf = MyMoment / Aire
    End Sub

    ''' <summary>
    ''' Uses the same three strips as ProprietesSectionTeLWO, but weights each by its plastic force
    ''' instead of its area, so zPlN is the line of action of the squash load. Only the flange keeps
    ''' the full Fy. Fillets and web use Fy reduced for shear through CoefLimiteElasticiteReduite,
    ''' so a high RatioV both lowers NplRd and moves zPlN toward the flange.
    ''' </summary>
    Sub ResistanceAxialPlastiqueTeLWO(MySection As Cls_Section, hTe As Double, BfEff As Double, Fy As Double, RatioV As Double, ByRef NplRd As Double, ByRef zPlN As Double)
        'rôle    : évalue la résistance à l'effort normal sans phénomène de voilement d'une table de compression
        'ENTREE  :
        '       MySection : section transversale
        '       hTe       : hauteur effective de la table de compression
        '       Bfeff     : Largeur efficace de la semelle supérieure
        '       Fy        : limite élastique acier
        '       RatioV    :  V/VRdMax
        'SORTIE  :
        '       NplRd     : résistance axiale plastique de la table
        '       zPlN      : position du centre de gravité de la table

        Dim i As Integer
        Dim zGti(2) As Double
        Dim ai(2) As Double
        Dim NPlTi(2) As Double
        Dim MyMoment As Double
        Dim COEFZGCONGES As Double
        Dim FyReduit As Double

        COEFZGCONGES = 0.22336793894575213

        ' RatioV at or below 0.5 leaves Fy unchanged; at 1 or above, the web and fillets carry
        ' nothing.
        FyReduit = CoefLimiteElasticiteReduite(RatioV) * Fy

        'Semelle
        ai(0) = BfEff * MySection.Tf
        ' The flange strip keeps the full Fy whatever RatioV is.
        NPlTi(0) = ai(0) * Fy * 1000000.0#
        zGti(0) = MySection.Tf / 2.0#

        'Congés
        ai(1) = 0.42920367320510344 * MySection.Rc ^ 2.0#
        NPlTi(1) = ai(1) * FyReduit * 1000000.0#
        zGti(1) = MySection.Tf + COEFZGCONGES * MySection.Rc

        'Ame
        ai(2) = (hTe - MySection.Tf) * MySection.Tw
        NPlTi(2) = ai(2) * FyReduit * 1000000.0#
        zGti(2) = (hTe / 2 + MySection.Tf / 2.0#)

        'Position du centre de gravité par rapport à l'axe x' de la tôle

        NplRd = 0.0#
        MyMoment = 0.0#
        For i = 0 To 2
            NplRd = NplRd + NPlTi(i)
            MyMoment = MyMoment + zGti(i) * NPlTi(i)
        Next i

        ' If every strip force is zero, this division gives NaN rather than raising an error.
        zPlN = MyMoment / NplRd
    End Sub

    ''' <summary>
    ''' Returns 1 − (2·RatioV − 1)² for RatioV between 0.5 and 1. It returns 1 at or below 0.5 and 0
    ''' at or above 1. Example: RatioV 0.75 gives (1.5 − 1)² = 0.25 and a factor of 0.75. The curve
    ''' meets both clamps without a jump: it equals 1 at 0.5 and 0 at 1.
    ''' </summary>
    Function CoefLimiteElasticiteReduite(ByVal RatioV As Double) As Double
        'rôle    : fonction coefficient de réduite de limite d'élasticité au voilement cisaillement de l'âme
        'variable : effort de cisaillement réduit
        'DATE    : 22-10-97

        Dim VAFF As Double

        If RatioV <= 0.5 Then
            VAFF = 0.0#
        ElseIf RatioV >= 1 Then
            VAFF = 1.0#
        Else : VAFF = (2 * RatioV - 1) ^ 2
        End If

        CoefLimiteElasticiteReduite = 1.0# - VAFF
    End Function

    ''' <summary>
    ''' Pure compression case: the flange half and the web are both classed as outstands with the
    ''' Console limits. The flange c is the half width beyond web and fillet, (Bf − Tw)/2 − Rc. The
    ''' web c runs from the fillet toe to the tee tip, hTe − Tf − Rc. Example with Fy 355: epsilon ≈
    ''' 0.814, so the c/t limits are about 7.32, 8.14 and 11.39.
    ''' </summary>
    Sub ClassificationTeNAxialLWO(ByVal MySection As Cls_Section, ByVal hTe As Double, ByVal Fy As Double, ByRef ClasseF As Integer, ByRef ClasseW As Integer)
        'rôle    : classifie la section en flexion composée vis à vis du voilement local
        'ENTREE  :
        '       MySection : section transversale
        '       hTe      : hauteur effective de l'âme
        '       Fy        : limite élastique acier
        'SORTIE  :
        '       Classef    : classe de la semelle
        '       ClasseW    : classe de l'âme

        Dim Epsilon As Double
        Dim Elancement As Double

        Epsilon = Math.Sqrt(235.0# / Fy)

        'semelle comprimée
        Elancement = ((MySection.Bf - MySection.Tw) / 2.0# - MySection.Rc) / MySection.Tf
        ' Flange class uses the outstand limits with no stress-distribution factor.
        ClasseF = ClasseParoiConsoleLWO(Epsilon, Elancement)

        'Ame 
        Elancement = (hTe - MySection.Tf - MySection.Rc) / MySection.Tw
        ' The web is taken as an outstand hanging from the flange, free at the tee tip.
        ClasseW = ClasseParoiConsoleLWO(Epsilon, Elancement)
    End Sub

    ''' <summary>
    ''' Public entry point: fetches the outstand limit set and passes it to the private overload, so
    ''' callers always get the module's outstand limits.
    ''' </summary>
    Function ClasseParoiConsoleLWO(ByVal Epsilon As Double, ByVal Elancement As Double) As Integer
        'attribue sa classe à une paroi console pour le calcul aux profilés formés à froid

        Dim LimitesClasses() As Double = Nothing

        InitialiseLimiteClasseSectionsOutstand(LimitesClasses)

        ClasseParoiConsoleLWO = ClasseParoiConsoleLWO(Epsilon, Elancement, LimitesClasses)
    End Function

    ''' <summary>
    ''' Comparisons use &lt;=, so a slenderness lying exactly on a limit takes the lower class.
    ''' LimitesClasses needs at least three ascending entries.
    ''' </summary>
    Private Function ClasseParoiConsoleLWO(ByVal Epsilon As Double, ByVal Elancement As Double, ByVal LimitesClasses() As Double) As Integer
        'attribue sa classe à une paroi console pour le calcul aux profilés formés à froid

        If Elancement <= LimitesClasses(0) * Epsilon Then
            ClasseParoiConsoleLWO = 1
        ElseIf Elancement <= LimitesClasses(1) * Epsilon Then
            ClasseParoiConsoleLWO = 2
        ElseIf Elancement <= LimitesClasses(2) * Epsilon Then
            ClasseParoiConsoleLWO = 3
        Else
            ClasseParoiConsoleLWO = 4
        End If
    End Function

    ''' <summary>
    ''' Same ladder as the outstand case, but against the internal-wall limits. It is used for a web
    ''' length held by the flange at one end and by a stiffener at the other.
    ''' </summary>
    Private Function ClasseParoiInterneLWO(ByVal Epsilon As Double, ByVal Elancement As Double) As Integer
        'attribue sa classe à une paroi interne pour le calcul aux profilés formés à froid

        Dim lClasses2005 As Boolean = OptionsLogiciel.lClasses2005
        Dim LimitesClasses() As Double = Nothing

        InitialiseLimiteClasseSectionsInterne(LimitesClasses)

        If Elancement <= LimitesClasses(0) * Epsilon Then
            ClasseParoiInterneLWO = 1
        ElseIf Elancement <= LimitesClasses(1) * Epsilon Then
            ClasseParoiInterneLWO = 2
        ElseIf Elancement <= LimitesClasses(2) * Epsilon Then
            ClasseParoiInterneLWO = 3
        Else
            ClasseParoiInterneLWO = 4
        End If
    End Function

    ''' <summary>
    ''' Returns the tee height at which the web leaves class 2; a taller tee is class 3 or worse
    ''' under ClassificationTeNAxialLWO.
    ''' </summary>
    Function HTeLimiteClass2Outstand(ByVal MySection As Cls_Section, ByVal Fy As Double) As Double
        'Calcule la hauteur limite de la table entre classes 2 et 3 sans prise en compte de la gorge
        HTeLimiteClass2Outstand = HTeLimiteClassNOutstand(MySection, Fy, 2)
    End Function

    Function HTeLimiteClass3Outstand(ByVal MySection As Cls_Section, ByVal Fy As Double) As Double
        'Calcule la hauteur limite de la table entre 3 et 4 sans prise en compte de la gorge 
        HTeLimiteClass3Outstand = HTeLimiteClassNOutstand(MySection, Fy, 3)
    End Function

    ''' <summary>
    ''' Inverts the web slenderness test by solving (hTe − Tf − Rc)/Tw = limit × epsilon for hTe,
    ''' with the limit taken at IndiceClass − 1 in the outstand set (2 gives 10, 3 gives 14).
    ''' Example: Fy 235, Tf 0.01, Rc 0.015, Tw 0.008 and IndiceClass 3 give 0.01 + 0.015 + 14 ×
    ''' 0.008 = 0.137. IndiceClass must lie between 1 and 3.
    ''' </summary>
    Private Function HTeLimiteClassNOutstand(ByVal MySection As Cls_Section, ByVal Fy As Double, IndiceClass As Integer) As Double

        Dim Epsilon As Double
        Dim LimitesClasses() As Double = Nothing

        Epsilon = Math.Sqrt(235.0# / Fy)

        InitialiseLimiteClasseSectionsOutstand(LimitesClasses)

        HTeLimiteClassNOutstand = MySection.Tf + MySection.Rc + LimitesClasses(IndiceClass - 1) * Epsilon * MySection.Tw
    End Function

    ''' <summary>
    ''' Hands back a reference to a module array, not a copy, so callers must only read it; writing
    ''' to it would change the limits for every later classification. The local flag is set to True,
    ''' so the first set is the one returned.
    ''' </summary>
    Sub InitialiseLimiteClasseSectionsOutstand(ByRef LimitesClasses() As Double)

        Dim lClasses2005 As Boolean = True

        If lClasses2005 Then
            LimitesClasses = LimiteClassesConsole2005
        Else
            LimitesClasses = LimiteClassesConsole2020
        End If

    End Sub

    ''' <summary>
    ''' Internal-wall counterpart of InitialiseLimiteClasseSectionsOutstand, with the same sharing
    ''' rule and the same fixed flag.
    ''' </summary>
    Sub InitialiseLimiteClasseSectionsInterne(ByRef LimitesClasses() As Double)

        Dim lClasses2005 As Boolean = True

        If lClasses2005 Then
            LimitesClasses = LimiteClassesInterne2005
        Else
            LimitesClasses = LimiteClassesInterne2020
        End If

    End Sub

    ''' <summary>
    ''' Compression classification of a tee with a longitudinal stiffener at its tip. The flange
    ''' outstand is checked as in ClassificationTeNAxialLWO. The web between flange and stiffener is
    ''' checked as an internal wall. The stiffener leg is checked as an outstand, with epsilon taken
    ''' from its own yield strength FyR.
    ''' </summary>
    Sub ClassificationTeRaidiNAxialLWO(ByVal MySection As Cls_Section, ByVal hTe As Double, ByVal Raidisseur As struc_Raidisseur, ByVal Fy As Double, ByVal FyR As Double, ByRef ClasseF As Integer, ByRef ClasseW As Integer, ByRef ClasseR As Integer)
        'rôle    : classifie la section en flexion composée vis à vis du voilement local
        'ENTREE  :
        '       MySection : section transversale
        '       hTe       : hauteur effective de l'âme
        '       Fy        : limite élastique acier
        'SORTIE  :
        '       Classef    : classe de la semelle
        '       ClasseW    : classe de l'âme
        '       ClasseR    : classe du raidisseur

        Dim Epsilon As Double
        Dim Elancement As Double
        Dim hTeAme As Double
        Dim SQ2 As Double
        Dim EpsilonRaid As Double

        SQ2 = Math.Sqrt(2.0#)
        Epsilon = Math.Sqrt(235.0# / Fy)
        EpsilonRaid = Math.Sqrt(235.0# / FyR)

        'semelle comprimée
        Elancement = ((MySection.Bf - MySection.Tw) / 2.0# - MySection.Rc) / MySection.Tf
        ClasseF = ClasseParoiConsoleLWO(Epsilon, Elancement)

        'Ame
        hTeAme = hTe - (1.0# + SQ2) / 2.0# * Raidisseur.tSl
        ' The clear web length also removes the flange, the fillet and half the stiffener
        ' thickness.
        Elancement = (hTeAme - MySection.Tf - MySection.Rc - Raidisseur.tSl / 2.0#) / MySection.Tw
        ClasseW = ClasseParoiInterneLWO(Epsilon, Elancement)

        'Raidisseur
        Elancement = (Raidisseur.bSl / Raidisseur.tSl)
        ClasseR = ClasseParoiConsoleLWO(EpsilonRaid, Elancement)
    End Sub

    ''' <summary>
    ''' Extends ResistanceAxialPlastiqueTeLWO with a fourth strip for zero, one or two stiffener
    ''' legs, chosen by lRaidi and lDoubleR. The stiffener force uses FyRaid without the shear
    ''' reduction. The web and fillets use the reduced Fy, and the flange the full Fy.
    ''' </summary>
    Sub ResistanceAxialPlastiqueTeRaidiLWO(ByVal MySection As Cls_Section, ByVal hTe As Double, ByVal BfEff As Double, ByVal lRaidi As Boolean, ByVal lDoubleR As Boolean, ByVal Raidisseur As struc_Raidisseur, ByVal lLimitA As Boolean, ByVal AreaRmax As Double, ByVal Fy As Double, ByVal FyRaid As Double, ByVal RatioV As Double, ByRef NplRd As Double, ByRef zPlN As Double)
        'rôle    : évalue la résistance à l'effort normal sans phénomène de voilement d'une table de compression
        'ENTREE  :
        '       MySection : section transversale
        '       hTe       : hauteur effective de la table de compression
        '       Bfeff     : Largeur efficace de la semelle supérieure
        '       Fy        : limite élastique acier
        'SORTIE  :
        '       NplRd     : résistance axiale plastique de la table
        '       zPlN      : position du centre de gravité de la table

        Dim i As Integer
        Dim NbRaidisseurs As Double
        Dim zGti(3) As Double
        Dim ai(3) As Double
        Dim NPlTi(3) As Double
        Dim MyMoment As Double
        Dim COEFZGCONGES As Double
        Dim SQ2 As Double
        Dim FyReduit As Double

        COEFZGCONGES = 0.22336793894575213
        SQ2 = Math.Sqrt(2.0#)

        If lRaidi Then
            If lDoubleR Then
                NbRaidisseurs = 2.0#
            Else
                NbRaidisseurs = 1.0#
            End If
        Else
            NbRaidisseurs = 0.0#
        End If

        FyReduit = CoefLimiteElasticiteReduite(RatioV) * Fy

        'Semelle
        ai(0) = BfEff * MySection.Tf
        NPlTi(0) = ai(0) * Fy * 1000000.0#
        zGti(0) = MySection.Tf / 2.0#

        'Congés
        ai(1) = 0.42920367320510344 * MySection.Rc ^ 2.0#
        NPlTi(1) = ai(1) * FyReduit * 1000000.0#
        zGti(1) = MySection.Tf + COEFZGCONGES * MySection.Rc

        'Ame
        ai(2) = (hTe - MySection.Tf) * MySection.Tw
        NPlTi(2) = ai(2) * FyReduit * 1000000.0#
        zGti(2) = (hTe / 2 + MySection.Tf / 2.0#)

        'Raidisseur
        ai(3) = NbRaidisseurs * Raidisseur.bSl * Raidisseur.tSl
        ' With lLimitA set, the counted stiffener area is capped at AreaRmax however many legs
        ' there are. Example: two legs of 0.1 × 0.01 give 0.002, which is cut to an AreaRmax of
        ' 0.0015.
        If lLimitA Then
            ai(3) = Math.Min(ai(3), AreaRmax)
        End If
        ' The stiffener centroid sits (1 + √2)/2 × tSl above the tee tip hTe.
        zGti(3) = hTe - (1.0# + SQ2) / 2.0# * Raidisseur.tSl

        ' The stiffener force uses FyRaid as given; RatioV does not touch it.
        NPlTi(3) = ai(3) * FyRaid * 1000000

        'Position du centre de gravité par rapport à l'axe x' de la tôle

        NplRd = 0.0#
        MyMoment = 0.0#
        For i = 0 To 3
            NplRd = NplRd + NPlTi(i)
            MyMoment = MyMoment + zGti(i) * NPlTi(i)
        Next i

        zPlN = MyMoment / NplRd
    End Sub

    ''' <summary>
    ''' Variant for a class 4 web in which only two effective web strips count: hTeSup hanging from
    ''' the flange and hTeInf ending at the tee tip, with the stretch between them ignored. Two
    ''' stiffener legs are always assumed. Force-weighted centroids zGtSup and zGtInf are formed
    ''' group by group and combined at the end into NplRd and zPlN.
    ''' </summary>
    Sub ResistanceAxialPlastiqueTeRaidiLWO_ClasseW4(ByVal MySection As Cls_Section, ByVal hTe As Double, ByVal hTeSup As Double, ByVal hTeInf As Double, ByVal BfEff As Double, ByVal Raidisseur As struc_Raidisseur, ByVal lLimitA As Boolean, ByVal AreaRmax As Double, ByVal Fy As Double, ByVal FyRaid As Double, ByVal RatioV As Double, ByRef NplRd As Double, ByRef zPlN As Double)
        'rôle    : évalue la résistance à l'effort normal sans phénomène de voilement d'une table de compression
        'ENTREE  :
        '       MySection : section transversale
        '       hTe       : hauteur effective de la table de compression
        '       Bfeff     : Largeur efficace de la semelle supérieure
        '       Fy        : limite élastique acier
        'SORTIE  :
        '       NplRd     : résistance axiale plastique de la table
        '       zPlN      : position du centre de gravité de la table

        Dim i As Integer
        Dim zGti(3) As Double
        Dim ai(3) As Double
        Dim NPlTi(3) As Double
        Dim MyMoment As Double, MomentSup As Double, MomentInf As Double
        Dim NPlTSup As Double, NPltInf As Double
        Dim Srad2 As Double
        Dim COEFZGCONGES As Double, FyReduit As Double, zGtSup As Double, zGtInf As Double

        COEFZGCONGES = 0.22336793894575213
        Srad2 = Math.Sqrt(2.0#)

        FyReduit = CoefLimiteElasticiteReduite(RatioV) * Fy

        'Semelle
        ai(0) = BfEff * MySection.Tf
        NPlTi(0) = ai(0) * Fy * 1000000.0#
        zGti(0) = MySection.Tf / 2.0#

        'Congés
        ai(1) = 0.42920367320510344 * MySection.Rc ^ 2.0#
        NPlTi(1) = ai(1) * FyReduit * 1000000.0#
        zGti(1) = MySection.Tf + COEFZGCONGES * MySection.Rc

        'Ame
        ai(2) = (hTeSup - MySection.Tf) * MySection.Tw
        NPlTi(2) = ai(2) * FyReduit * 1000000.0#
        ' The upper effective strip runs from Tf to hTeSup, so its centroid is the midpoint of
        ' those two depths.
        zGti(2) = (hTeSup / 2 + MySection.Tf / 2.0#)

        'Position du centre de gravité de la partie supérieure par rapport à l'axe x' de la tôle

        NPlTSup = 0.0#
        MomentSup = 0.0#
        ' Entry 3 is still zero from its declaration at this point, so its term in this sum is
        ' zero.
        For i = 0 To 3
            NPlTSup = NPlTSup + NPlTi(i)
            MomentSup = MomentSup + zGti(i) * NPlTi(i)
        Next i

        zGtSup = MomentSup / NPlTSup

        'Ame
        ai(2) = hTeInf * MySection.Tw
        NPlTi(2) = ai(2) * FyReduit * 1000000.0#
        zGti(2) = hTe - hTeInf / 2.0#

        'Raidisseurs
        ai(3) = 2.0# * Raidisseur.bSl * Raidisseur.tSl
        If lLimitA Then
            ai(3) = Math.Min(ai(3), AreaRmax)
        End If
        zGti(3) = hTe - (1.0# + Srad2) / 2.0# * Raidisseur.tSl

        NPlTi(3) = ai(3) * FyRaid * 1000000.0#

        'Position du centre de gravité par rapport à l'axe x' de la tôle

        NPltInf = 0.0#
        MyMoment = 0.0#
        For i = 0 To 3
            NPltInf = NPltInf + NPlTi(i)
            MyMoment = MyMoment + zGti(i) * NPlTi(i)
        Next i

        zGtInf = MyMoment / NPltInf

        'position du centre de gravité par rapport à la fibre supérieure
        NplRd = NPltInf + NPlTSup
        MyMoment = NPltInf * zGtInf + NPlTSup * zGtSup
        zPlN = MyMoment / NplRd
    End Sub

    ''' <summary>
    ''' Elastic properties of a tee without a stiffener. Calls ProprietesElastiqueTeRaidiLWO with a
    ''' zero stiffener and no area cap, and discards the AireTe output, which then equals Aire.
    ''' </summary>
    Sub ProprietesElastiqueTeLWO(ByVal MySection As Cls_Section, ByVal hTe As Double, ByVal BfEff As Double, ByRef Aire As Double, ByRef InertieY As Double, ByRef zANE As Double)
        'rôle    : calcule les propriétés élastiques de la table avec prise en compte des effets de voilement

        Dim lRenf As Boolean
        Dim lDoubleR As Boolean
        Dim MyRaid As struc_Raidisseur
        Dim AireTe As Double

        'Pas de renfort
        lRenf = False
        lDoubleR = False
        MyRaid.tSl = 0.0#
        MyRaid.bSl = 0.0#

        ProprietesElastiqueTeRaidiLWO(MySection, hTe, BfEff, lRenf, lDoubleR, MyRaid, False, 0.0#, Aire, AireTe, InertieY, zANE)
    End Sub

    ''' <summary>
    ''' Builds four strips (flange of width BfEff, fillets, web, stiffener legs) and finds the
    ''' area-weighted centroid zANE from the flange face. Then sums each strip's own second moment
    ''' plus area × offset² about zANE. AireTe is the area without the stiffener strip, so Aire −
    ''' AireTe is the stiffener area actually counted.
    ''' </summary>
    Sub ProprietesElastiqueTeRaidiLWO(ByVal MySection As Cls_Section, ByVal hTe As Double, ByVal BfEff As Double, ByVal lRaidi As Boolean, ByVal lDoubleRaid As Boolean, ByVal Raidisseur As struc_Raidisseur, ByVal lLimitA As Boolean, ByVal AreaRmax As Double, ByRef Aire As Double, ByRef AireTe As Double, ByRef InertieY As Double, ByRef zANE As Double)
        'rôle    : calcule les propriétés élastiques de la table avec prise en compte des effets de voilement
        'ENTREE  :
        '       MySection : section transversale
        '       hTe       : hauteur effective de la table de compression
        '       Bfeff     : Largeur efficace de la semelle supérieure
        '       NbR       : nombre de raidisseurs
        'SORTIE  :
        '       Aire       : aire efficace
        '       InertieY   : moment d'inertie efficace
        '       zANE       : abscisse du centre de gravit efficace

        Dim MyMoment As Double
        Dim Ii(3) As Double
        Dim ai(3) As Double
        Dim zGti(3) As Double
        Dim i As Integer
        Dim COEFZGCONGES As Double
        Dim NbRaidisseurs As Double
        Dim SQ2 As Double

        MyMoment = 0.0#
        COEFZGCONGES = 0.22336793894575213
        SQ2 = Math.Sqrt(2.0#)
        InertieY = 0.0#
        Aire = 0.0#

        If lRaidi Then
            If lDoubleRaid Then
                NbRaidisseurs = 2.0#
            Else
                NbRaidisseurs = 1.0#
            End If
        Else
            NbRaidisseurs = 0.0#
        End If

        'Semelle
        ai(0) = BfEff * MySection.Tf
        Ii(0) = BfEff * MySection.Tf ^ 3 / 12.0#
        zGti(0) = MySection.Tf / 2.0#

        'Congés
        ai(1) = 0.42920367320510344 * MySection.Rc ^ 2.0#
        Ii(1) = 0.0151 * MySection.Rc ^ 4.0#
        zGti(1) = MySection.Tf + COEFZGCONGES * MySection.Rc

        'Ame
        ai(2) = (hTe - MySection.Tf) * MySection.Tw
        Ii(2) = (hTe - MySection.Tf) ^ 3.0# * MySection.Tw / 12.0#
        zGti(2) = (hTe / 2 + MySection.Tf / 2.0#)

        'Autres parois (raidisseurs pour le cas présent) 

        ai(3) = NbRaidisseurs * Raidisseur.bSl * Raidisseur.tSl
        If lLimitA Then
            ai(3) = Math.Min(ai(3), AreaRmax)
        End If

        zGti(3) = (hTe - (1.0# + SQ2) / 2.0# * Raidisseur.tSl)
        Ii(3) = NbRaidisseurs * Raidisseur.bSl * Raidisseur.tSl ^ 3.0# / 12.0#

        ' With the area cap, the stiffener second moment uses the leg width that makes all legs
        ' together equal AreaRmax, never wider than bSl, so area and inertia stay consistent.
        ' Example: two legs, tSl 0.01 and AreaRmax 0.0015 give a width of 0.0015/2/0.01 = 0.075
        ' instead of bSl 0.1.
        If lLimitA Then
            Ii(3) = NbRaidisseurs * Math.Min(Raidisseur.bSl, AreaRmax / NbRaidisseurs / Raidisseur.tSl) * Raidisseur.tSl ^ 3.0# / 12.0#
        End If

        'Position du centre de gravité par rapport à l'axe x' de la tôle
        For i = 0 To 3
            Aire = Aire + ai(i)
            MyMoment = MyMoment + ai(i) * zGti(i)
        Next i

        zANE = MyMoment / Aire

        'calcul de l'inertie

        For i = 0 To 3
            ' Parallel-axis sum about zANE; a stiffener strip with zero area adds nothing even
            ' though its centroid depth is still set.
            InertieY = InertieY + (Ii(i) + ai(i) * (zANE - zGti(i)) ^ 2.0#)
        Next i

        ' Keeps the area without the stiffener strip for callers that need the bare tee.
        AireTe = Aire - ai(3)
    End Sub

    ''' <summary>
    ''' Unpacks the section and stiffener dimensions for the scalar overload below.
    ''' </summary>
    Sub ProprietesPlastiquesSectionTeRaidi(ByVal hTe As Double, ByVal MySection As Cls_Section, ByVal MyRaid As struc_Raidisseur, ByVal lLimitA As Boolean, ByVal AreaRmax As Double, ByVal FyMemb As Double, ByVal FyRaid As Double, ByVal Reduction As Double, ByVal NEd As Double, ByVal MSigne As Double, ByRef zANP As Double, ByRef MplRd As Double)

        ProprietesPlastiquesSectionTeRaidi(hTe, MySection.Bf, MySection.Tf, MySection.Tw, MySection.Rc, MyRaid.bSl, MyRaid.tSl, lLimitA, AreaRmax, FyMemb, FyRaid, Reduction, NEd, MSigne, zANP, MplRd)

    End Sub

    ''' <summary>
    ''' Plastic moment of a tee with a stiffener under axial force NEd. Five strips (flange, fillet
    ''' block, clear web DAME, stiffener band, stiffener fillet) each get a force and a centroid
    ''' depth from the flange face. The plastic axis is found by walking down the strips until the
    ''' part above outweighs the rest plus signe × NEd; that strip is split by a fraction k. The
    ''' moment is summed about the area centroid zGgs, and an NEd at or above the total force zeroes
    ''' both outputs.
    ''' </summary>
    Sub ProprietesPlastiquesSectionTeRaidi(ByVal hTe As Double, ByVal Bf As Double, ByVal Tf As Double, ByVal Tw As Double, ByVal Rc As Double, ByVal BRaid As Double, ByVal TRaid As Double, ByVal lLimitA As Boolean, ByVal AreaRmax As Double, ByVal FyMemb As Double, ByVal FyRaid As Double, ByVal Reduction As Double, ByVal NEd As Double, ByVal MSigne As Double, ByRef zANP As Double, ByRef MplRd As Double)
        'Calcule les propriétés plastiques de la tôle et du raidisseur fictif
        'Dans cette routine, on calcule toujours des profils pour lesquels le raidisseur est dans la partie supérieure 
        'En revanche, pour une paroi raidie = mise de zANP et zsNp par rapport à la base du Profil

        Dim zGgs As Double
        Dim NplTr(4) As Double
        Dim i As Integer
        Dim AireTot As Double

        Dim signe As Double
        Dim COEFZGCONGES As Double
        Dim zGmax As Double

        Dim AirePlTot As Double
        Dim NPlPar(5) As Double
        Dim NPlPos(5) As Double
        Dim k As Double, DAME As Double, dzami As Double
        Dim bBRaid As Boolean
        Dim zGCon As Double, DCon As Double

        Dim COEFZGRAID As Double
        Dim zGti(4) As Double
        Dim Aire(4) As Double

        ' Stiffener strips are built only when both width and thickness are positive. Otherwise
        ' entries 3 and 4 stay zero and DAME runs down to the tip.
        bBRaid = BRaid > 0.0# And TRaid > 0

        COEFZGCONGES = Mod_Declarations.COEFZGCONGES
        COEFZGRAID = Math.Sqrt(2.0#)

        'Semelle 1
        zGti(0) = Tf / 2.0#
        Aire(0) = Tf * Bf

        NplTr(0) = Aire(0) * FyMemb * 1000000.0#

        'Congé
        Aire(1) = 0.42920367320510344 * Rc ^ 2 + Rc * Tw

        If Rc = 0.0# Then
            zGti(1) = Tf
        Else
            zGti(1) = Tf + (COEFZGCONGES * Rc * 0.8584073464102069 / 2.0# * Rc ^ 2.0# + Rc / 2.0# * Rc * Tw) / Aire(1)
        End If

        ' Reduction scales the fillet, web and web-strip forces; the flange and stiffener legs
        ' keep their own strengths.
        NplTr(1) = Aire(1) * Reduction * FyMemb * 1000000.0#

        'Ame
        If bBRaid Then
            ' The web stops above the stiffener band of thickness TRaid and its fillet, leaving
            ' TRaid × (1 + √2/2) for them at the tip.
            DAME = hTe - Tf - Rc - TRaid * (1 + COEFZGRAID / 2.0#)
        Else
            DAME = hTe - Tf - Rc
        End If

        Aire(2) = DAME * Tw
        zGti(2) = Tf + Rc + DAME / 2.0#
        NplTr(2) = Aire(2) * Reduction * FyMemb * 1000000.0#

        'Raidisseur fictif et tôle collaborante à vide
        If bBRaid Then
            If lLimitA Then
                ' The band is the stiffener legs, 2 × BRaid wide, plus the web width. With lLimitA
                ' the legs' width is capped at AreaRmax / TRaid. The legs use FyRaid; the web part
                ' uses the reduced member strength.
                Aire(3) = (Math.Min(2.0# * BRaid, AreaRmax / TRaid) + Tw) * TRaid
                NplTr(3) = (Math.Min(2.0# * BRaid, AreaRmax / TRaid) * TRaid * FyRaid + Tw * TRaid * Reduction * FyMemb) * 1000000.0#
            Else
                Aire(3) = (2.0# * BRaid + Tw) * TRaid
                NplTr(3) = (2.0# * BRaid * TRaid * FyRaid + Tw * TRaid * Reduction * FyMemb) * 1000000.0#
            End If

            zGti(3) = hTe - TRaid * (1 + COEFZGRAID) / 2.0#
        Else
            Aire(3) = 0.0#
            zGti(3) = 0.0#
            NplTr(3) = 0.0#
        End If

        'Congé raidisseur fictif
        If bBRaid Then
            Aire(4) = Tw * TRaid * COEFZGRAID / 2.0#
            zGti(4) = hTe - TRaid * COEFZGRAID / 4.0#
        Else
            Aire(4) = 0.0#
            zGti(4) = 0.0#
        End If

        ' The stiffener fillet force uses FyMemb without Reduction; it is zero when there is no
        ' stiffener.
        NplTr(4) = Aire(4) * FyMemb * 1000000.0#

        'Position du centre de gravité par rapport à la fibre supérieure

        zGmax = 0.0#
        AireTot = 0.0#
        For i = 0 To 4
            AireTot = AireTot + Aire(i)
            zGmax = zGmax + Aire(i) * zGti(i)
        Next i

        ' zGgs is the area centroid from the flange face; the plastic moment is taken about this
        ' point.
        zGgs = zGmax / AireTot

        'Propriétés plastiques

        AirePlTot = 0.0#
        For i = 0 To 4
            AirePlTot = AirePlTot + NplTr(i)
        Next i

        ' If the axial force alone uses up the section, no moment capacity remains, so both
        ' outputs are zeroed and the search is skipped.
        If System.Math.Abs(NEd) >= AirePlTot Then
            zANP = 0.0#
            MplRd = 0.0#
            Exit Sub
        End If

        ' signe flips the role of NEd, so one search serves both moment directions; an MSigne of
        ' zero counts as negative.
        If MSigne > 0.0# Then
            signe = 1.0#
        Else
            signe = -1.0#
        End If

        'Construction du diagramme plastique
        For i = 0 To 4
            NPlPos(i) = zGti(i)
            NPlPar(i) = NplTr(i)
        Next i

        ' Axis inside the flange, when the flange force exceeds all others plus signe × NEd; k is
        ' the compressed fraction. Example with NEd 0 and the flange at 60 % of the total: 0.6 −
        ' 0.4 > 0, k = 1/(2 × 0.6) ≈ 0.833 and zANP ≈ 0.833 Tf. In every case the signed forces
        ' sum to signe × NEd; here (2k − 1) × N0 − (Total − N0) = signe × NEd.
        If NplTr(0) - (NplTr(1) + NplTr(2) + NplTr(3) + NplTr(4)) - signe * NEd > 0.0# Then
            k = (AirePlTot + signe * NEd) / (2 * NplTr(0))
            zANP = k * Tf
            NPlPos(0) = zANP / 2.0#
            NPlPar(0) = k * NplTr(0)
            NPlPos(5) = Tf - (1.0# - k) * Tf / 2.0#
            NPlPar(5) = -(1.0# - k) * NplTr(0)

            For i = 1 To 4
                NPlPar(i) = -NplTr(i)
            Next i

        ElseIf NplTr(0) + NplTr(1) - (NplTr(2) + NplTr(3) + NplTr(4)) - signe * NEd > 0.0# Then
            k = (AirePlTot - 2.0# * NplTr(0) + signe * NEd) / (2 * NplTr(1))
            ANPDansConges(Tw, Rc, k, zGCon, DCon)
            zANP = Tf + DCon
            NPlPos(1) = Tf + k * Rc / 2.0#
            NPlPar(1) = k * NplTr(1)
            NPlPos(5) = Tf + Rc - (1.0# - k) * Rc / 2.0#
            NPlPar(5) = -(1.0# - k) * NplTr(1)

            For i = 2 To 4
                NPlPar(i) = -NplTr(i)
            Next i

        ElseIf NplTr(0) + NplTr(1) + NplTr(2) - (NplTr(3) + NplTr(4)) - signe * NEd > 0.0# Then
            k = (AirePlTot - 2.0# * NplTr(0) - 2.0# * NplTr(1) + signe * NEd) / (2 * NplTr(2))
            zANP = Tf + Rc + k * DAME
            NPlPos(2) = Tf + Rc + k * DAME / 2.0#
            NPlPar(2) = k * NplTr(2)
            NPlPos(5) = Tf + Rc + DAME - (1.0# - k) * DAME / 2.0#
            NPlPar(5) = -(1.0# - k) * NplTr(2)

            For i = 3 To 4
                NPlPar(i) = -NplTr(i)
            Next i

        ElseIf NplTr(0) + NplTr(1) + NplTr(2) + NplTr(3) - NplTr(4) - signe * NEd > 0.0# Then

            k = (AirePlTot - 2.0# * NplTr(0) - 2.0# * NplTr(1) - 2.0# * NplTr(2) + signe * NEd) / (2 * NplTr(3))
            zANP = Tf + Rc + DAME + k * TRaid
            NPlPos(3) = (Tf + Rc + DAME + k * TRaid / 2.0#)
            NPlPar(3) = (k * NplTr(3))
            NPlPos(5) = Tf + Rc + DAME + TRaid - (1.0# - k) * TRaid / 2.0#
            NPlPar(5) = -(1.0# - k) * NplTr(3)
            NPlPar(4) = -NplTr(4)
        End If

        'Calcul du moment plastique maximum pour que la plastification du raidisseur soit atteinte
        MplRd = 0.0#
        ' Moments are taken about zGgs, not about the plastic axis. Because the signed forces sum
        ' to signe × NEd, this treats NEd as acting at zGgs.
        dzami = zGgs

        For i = 0 To 5
            MplRd = MplRd + NPlPar(i) * (dzami - NPlPos(i))
        Next i
    End Sub

    ''' <summary>
    ''' Plastic moment of an unstiffened tee under NEd. Strips 1 to 3 are web, fillet block and
    ''' flange; slot 0 stays zero. Half of what NEd leaves of the squash load (Retrait) is filled
    ''' once from the tip upward and once from the flange downward. The signs of MSigne and NEd
    ''' choose which fill gives the axis depth zGTe. The moment is then summed about the gross
    ''' centroid zGg2, with everything above zGTe positive.
    ''' </summary>
    Sub ProprietesPlastiquesSectionTe(ByVal hTe As Double, ByVal Bf As Double, ByVal Tf As Double, ByVal Tw As Double, ByVal Rc As Double, ByVal FyMemb As Double, ByVal Reduction As Double, ByVal NEd As Double, ByVal MSigne As Double, ByRef zGTe As Double, ByRef MplRd As Double)
        'rôle    : calcule les propriétés plastiques de la table y compris moment
        'variable entrée : hTe       : hauteur efficace de la tôle
        '                  NEd       : effort normal efficace
        'variables sortie: zGte     : abscisse du centre de gravité de la table de compression
        '                  Mpl       : moment plastique de la table

        'On traite uniquement le cas de tables de compression
        Dim AireTr(3) As Double
        Dim zGtr(3) As Double
        Dim NplTr(3) As Double
        Dim i As Integer
        Dim AireTot As Double
        Dim k As Double
        Dim COEFZGCONGES As Double
        Dim zGmax As Double, NplParTot As Double, Retrait As Double
        Dim AireTot2 As Double, zGg2 As Double
        Dim zGCon As Double, DCon As Double
        Dim zANP As Double

        COEFZGCONGES = Mod_Declarations.COEFZGCONGES

        'Ame
        AireTr(1) = (hTe - Tf - Rc) * Tw
        zGtr(1) = Tf + Rc + (hTe - Tf - Rc) / 2.0#
        NplTr(1) = AireTr(1) * Reduction * FyMemb * 1000000.0#

        'Congé
        AireTr(2) = 0.42920367320510344 * Rc ^ 2 + Rc * Tw

        If Rc = 0.0# Then
            zGtr(2) = Tf
        Else
            zGtr(2) = Tf + (COEFZGCONGES * Rc * 0.8584073464102069 / 2.0# * Rc ^ 2.0# + Rc / 2.0# * Rc * Tw) / AireTr(2)
        End If

        NplTr(2) = AireTr(2) * Reduction * FyMemb * 1000000.0#

        'Semelle
        AireTr(3) = Tf * Bf
        zGtr(3) = Tf / 2.0#
        NplTr(3) = AireTr(3) * FyMemb * 1000000.0#

        'Calcul du moment plastique
        'Si l'effort normal est inférieur à la résistance élastique de la section en traction, on calcule la soustraction

        AireTot = 0.0#
        For i = 0 To 3
            AireTot = AireTot + NplTr(i)
        Next i

        ' Axial force at or above the squash load leaves no moment capacity, so the outputs are
        ' zeroed.
        If System.Math.Abs(NEd) >= AireTot Then
            zGTe = 0.0#
            MplRd = 0.0#
            Exit Sub
        End If

        'On traite tous les cas à la fois
        'remplissage d'abord de la table et ensuite de l'âme

        Retrait = (AireTot - System.Math.Abs(NEd)) / 2.0#

        'Traction

        NplParTot = Retrait

        ' Fill from the tip upward: zANP is the height reached, first through the web, then
        ' through the fillet block via ANPDansConges, then into the flange.
        If NplTr(1) > NplParTot Then
            zANP = NplParTot / (Tw * Reduction * FyMemb * 1000000.0#)
        ElseIf NplTr(1) + NplTr(2) > NplParTot Then
            k = 1.0# - (NplParTot - NplTr(1)) / NplTr(2)
            ANPDansConges(Tw, Rc, k, zGCon, DCon)
            zANP = hTe - Tf - DCon
        Else
            k = (NplParTot - NplTr(1) - NplTr(2)) / NplTr(3)
            zANP = hTe - (1.0# - k) * Tf
        End If

        'compression
        If NplTr(3) > Retrait Then
            zGTe = Retrait / (Bf * FyMemb * 1000000.0#)
        ElseIf NplTr(3) + NplTr(2) > Retrait Then
            k = (Retrait - NplTr(3)) / NplTr(2)
            ANPDansConges(Tw, Rc, k, zGCon, DCon)
            zGTe = Tf + DCon
        Else
            k = (Retrait - NplTr(3) - NplTr(2)) / NplTr(1)
            zGTe = Tf + Rc + k * (hTe - Rc - Tf)
        End If

        ' Both fills fit only if their depths add to at most hTe; the 0.01 % margin absorbs
        ' rounding. A breach only raises a message box, and the computation carries on.
        If zGTe + zANP > 1.0001 * hTe Then
            System.Windows.Forms.MessageBox.Show("Erreur dans la routine ProprietesPlastiquesSectionTe")
        End If

        ' A positive moment with tensile NEd, or a negative moment with compressive or zero NEd,
        ' keeps the flange-side depth. The other two sign pairs move the axis to hTe − zANP, where
        ' the tip-side block ends.
        If MSigne > 0.0# Then
            If NEd > 0.0# Then
                zGTe = zGTe 'zGTe réel à cet endroit
            Else
                zGTe = hTe - zANP
            End If
        Else
            If NEd >= 0.0# Then
                zGTe = hTe - zANP
            Else
                zGTe = zGTe
            End If
        End If

        'Calcul du centre de gravité total par rapport à la fibre supérieure u poiture (ce n'est pas zGTe)
        zGmax = 0.0#
        AireTot2 = 0.0#
        For i = 1 To 3
            AireTot2 = AireTot2 + AireTr(i)
            zGmax = zGmax + AireTr(i) * zGtr(i)
        Next i

        ' zGg2 is the area centroid of the three strips from the flange face; it is the point
        ' about which the stress blocks are summed.
        zGg2 = zGmax / AireTot2

        'Calcul du moment plastique
        MplRd = 0.0#

        ' Each strip adds force × lever arm about zGg2, positive above zGTe and negative below. A
        ' strip that zGTe cuts through is split into two blocks at the axis.
        If zGTe <= Tf Then
            MplRd = MplRd + Bf * zGTe * FyMemb * 1000000.0# * (zGg2 - zGTe / 2.0#)
            MplRd = MplRd - Bf * (Tf - zGTe) * FyMemb * 1000000.0# * (zGg2 - (Tf - (Tf - zGTe) / 2.0#))
        Else
            MplRd = MplRd + NplTr(3) * (zGg2 - zGtr(3))
        End If

        'Congés traction
        If zGTe <= Tf Then
            MplRd = MplRd - NplTr(2) * (zGg2 - zGtr(2))
        ElseIf zGTe <= Tf + Rc Then
            ' k is the share of the fillet block above the axis, taken linearly over Rc.
            k = (zGTe - Tf) / Rc
            MplRd = MplRd + k * NplTr(2) * (zGg2 - (Tf + k * Rc / 2.0#))
            MplRd = MplRd - (1.0# - k) * NplTr(2) * (zGg2 - (Tf + Rc - (1.0# - k) * Rc / 2.0#))
        Else
            MplRd = MplRd + NplTr(2) * (zGg2 - zGtr(2))
        End If

        ' Web below the fillet: the part between Tf + Rc and zGTe is on the positive side, the
        ' part down to hTe on the negative side.
        If zGTe >= Tf + Rc Then
            MplRd = MplRd + (zGTe - Tf - Rc) * Tw * FyMemb * 1000000.0# * (zGg2 - (zGTe - (zGTe - Tf - Rc) / 2.0#))
            MplRd = MplRd - (hTe - zGTe) * Tw * FyMemb * 1000000.0# * (zGg2 - (hTe - (hTe - zGTe) / 2.0#))
        Else
            MplRd = MplRd - NplTr(1) * (zGg2 - zGtr(1))
        End If

        ' Keeps only the magnitude and applies the sign of MSigne; an MSigne of zero gives zero.
        MplRd = Math.Sign(MSigne) * Math.Abs(MplRd)
    End Sub

    ''' <summary>
    ''' Bending classification of a tee. The flange outstand is classed as usual. The web is classed
    ''' 1 or 2 from its plastic axis, and 3 or 4 from the elastic stress ratio with a buckling
    ''' factor. ClasseS is the worse of flange and web.
    ''' </summary>
    Sub ClassificationTeMBendingLWO(ByVal MySection As Cls_Section, ByVal hTe As Double, ByVal Fy As Double, ByRef ClasseF As Integer, ByRef ClasseW As Integer, ByRef ClasseS As Integer)
        'rôle    : classifie la section en flexion composée vis à vis du voilement local
        'ENTREE  :
        '       MySection : section transversale
        '       hTe      : hauteur effective de l'âme
        '       Fy         : limite élastique acier
        'SORTIE  :
        '       Classef    : classe de la semelle
        '       ClasseW    : classe de l'âme

        Dim Epsilon As Double
        Dim hTeAme As Double
        Dim Elancement As Double
        Dim zANP As Double, Mp As Double, zANE As Double
        Dim Gamma As Double, AireEff As Double, InertieY As Double
        Dim kappa As Double, Kc As Double

        Epsilon = Math.Sqrt(235.0# / Fy)

        'Ame
        hTeAme = hTe - MySection.Tf - MySection.Rc

        'semelle comprimée
        Elancement = ((MySection.Bf - MySection.Tw) / 2.0# - MySection.Rc) / MySection.Tf
        ClasseF = ClasseParoiConsoleLWO(Epsilon, Elancement)

        'âme en flexion
        ProprietesPlastiquesSectionTe(hTe, MySection.Bf, MySection.Tf, MySection.Tw, MySection.Rc, Fy, 1.0#, 0.0#, 1.0#, zANP, Mp)

        ' Gamma = (hTeAme − zANP)/hTeAme; the 9ε and 10ε limits are divided by it. Example: clear
        ' web 0.1 and axis at 0.02 give Gamma 0.8, so the class 1 limit grows to 9ε/0.8 = 11.25ε.
        Gamma = (hTeAme - zANP) / hTeAme
        Elancement = hTeAme / MySection.Tw

        If Elancement <= 9.0# * Epsilon / Gamma Then
            ClasseW = 1
        ElseIf Elancement <= 10.0# * Epsilon / Gamma Then
            ClasseW = 2
        Else

            'Propriétés élastiques sous moment maximal
            ProprietesElastiqueTeLWO(MySection, hTe, MySection.Bf, AireEff, InertieY, zANE)

            ' kappa is the elastic stress ratio between the web root (Tf + Rc) and the tip, both
            ' measured from the elastic axis zANE of the full-width tee. Example: kappa −1 gives a
            ' buckling factor of 0.85 and a class 3 limit of 21ε × √0.85 ≈ 19.4ε.
            kappa = (MySection.Tf + MySection.Rc - zANE) / (hTe - zANE)
            Kc = CoefficientVoilementAmeFlechie(kappa)

            If Elancement <= 21.0# * Epsilon * Math.Sqrt(Kc) Then
                ClasseW = 3
            Else
                ClasseW = 4
            End If
        End If

        ' The section class is governed by the worse of flange and web.
        ClasseS = Math.Max(ClasseF, ClasseW)
    End Sub

    ''' <summary>
    ''' Classification of a tee chord in local bending. With a stiffener, the web between flange and
    ''' stiffener is an internal wall and the stiffener leg is checked as an outstand. Without one,
    ''' the web is an outstand whose class 2 and 3 limits may be met outright when AEff/Tw is small,
    ''' or else raised by dividing by an eta factor from MajorationClassEtaFactorLWO.
    ''' </summary>
    Sub ClassificationTeMBendingLWOVierendeel(ByVal MySection As Cls_Section, ByVal hTe As Double, ByVal AEff As Double, ByVal lRaidi As Boolean, ByVal Raidisseur As struc_Raidisseur, ByVal Fy As Double, ByVal FyRaid As Double, ByRef ClasseF As Integer, ByRef ClasseW As Integer, ByRef ClasseS As Integer)
        'Classification de la table supérieure des profils en TE soumise à un moment M selon sa table supérieure 
        'le calcul est effectué selon EN 1993-1-5, 4.4(4), 4.4(6) et 4.4(4)
        'rôle    : classifie la section en flexion composée vis à vis du voilement local
        'ENTREE  :
        '       MySection : section transversale
        '       hTe      : hauteur effective de l'âme
        '       Fy         : limite élastique acier
        'SORTIE  :
        '       Classef    : classe de la semelle
        '       ClasseW    : classe de l'âme

        Dim Epsilon As Double
        Dim Elancement As Double, DAme As Double, kloc As Integer

        Dim EpsilonRaid As Double, SQ2 As Double, LimitesClasses() As Double = Nothing
        Dim hTeRenf As Double, EtaMajor As Double, EtaMajor2 As Double

        SQ2 = Math.Sqrt(2.0#)
        Epsilon = Math.Sqrt(235.0# / Fy)

        'calcul de la paroi efficace
        'Ame
        DAme = AEff / MySection.Tw

        'semelle comprimée
        Elancement = ((MySection.Bf - MySection.Tw) / 2.0# - MySection.Rc) / MySection.Tf
        ClasseF = ClasseParoiConsoleLWO(Epsilon, Elancement)

        If lRaidi Then
            ' The stiffener band thickness tSl × (1 + √2) is removed from the web length.
            hTeRenf = Raidisseur.tSl * (1.0# + SQ2)
            EpsilonRaid = Math.Sqrt(235.0# / FyRaid)

            Elancement = (hTe - MySection.Tf - MySection.Rc - hTeRenf) / MySection.Tw
            ClasseW = ClasseParoiInterneLWO(Epsilon, Elancement)

            Elancement = Raidisseur.bSl / Raidisseur.tSl
            kloc = ClasseParoiConsoleLWO(EpsilonRaid, Elancement)
            ' A class 4 stiffener leg is reported through GestionErreursACB; ClasseW keeps the web
            ' result.
            If kloc > 3 Then
                GestionErreursACB("Mod_ProprietesSectionsLWO", "ClassificationTeMBendingLWO", "Classe 4 for longitudinal stiffening not allowed")
            End If
        Else
            Dim hTeAnte As Double
            hTeAnte = hTe - MySection.Tf - MySection.Rc
            Elancement = hTeAnte / MySection.Tw

            ' Eta factors for the class 3 and class 2 checks. Both are at most 1, so dividing a
            ' limit by them can only raise it.
            EtaMajor = MajorationClassEtaFactorLWO(MySection.Tw, Epsilon, AEff, 36.0#)
            EtaMajor2 = MajorationClassEtaFactorLWO(MySection.Tw, Epsilon, AEff, 32.0#)

            'cas de la classe 3
            InitialiseLimiteClasseSectionsOutstand(LimitesClasses)

            ' Beyond 14ε the web is still class 3 if AEff/Tw ≤ 36ε, or if its slenderness lies
            ' within 14ε/EtaMajor. Example: EtaMajor 0.866 lifts the limit to about 16.2ε.
            If Elancement > LimitesClasses(2) * Epsilon Then
                If DAme <= 36.0# * Epsilon Then
                    ClasseW = 3
                ElseIf Elancement <= LimitesClasses(2) * Epsilon / EtaMajor Then
                    ClasseW = 3
                Else
                    ClasseW = 4
                End If

            ElseIf Elancement > LimitesClasses(1) * Epsilon Then
                If DAme <= 32 * Epsilon Then
                    ClasseW = 2
                ElseIf Elancement <= LimitesClasses(1) * Epsilon / EtaMajor2 Then
                    ClasseW = 2
                Else
                    ClasseW = 3
                End If

            ElseIf Elancement > LimitesClasses(0) * Epsilon Then
                ClasseW = 2
            Else
                ClasseW = 1
            End If
        End If

        ClasseS = Math.Max(ClasseF, ClasseW)
    End Sub

    ''' <summary>
    ''' Returns √(1 − K1) with K1 = (MyCoef × ε × Tw / AEff)², floored at √0.01 = 0.1 once K1
    ''' reaches 0.99. Example: MyCoef 36, ε 1, Tw 0.01 and AEff 0.72 give K1 0.25 and eta ≈ 0.866.
    ''' An AEff of zero makes K1 infinite, so the floor applies.
    ''' </summary>
    Function MajorationClassEtaFactorLWO(ByVal Tw As Double, ByVal Epsilon As Double, ByVal AEff As Double, ByVal MyCoef As Double) As Double
        'Détermine le Eta factor pour les calculs de classification selon EN 1993-1-5, 4.4(6)
        Dim K1 As Double, hEta As Double

        K1 = (MyCoef * Epsilon * Tw / AEff) ^ 2.0#
        If K1 >= 0.99 Then
            hEta = Math.Sqrt(1.0# - 0.99)
        Else
            hEta = Math.Sqrt(1 - K1)
        End If

        MajorationClassEtaFactorLWO = hEta
    End Function


    ''' <summary>
    ''' Shear area of the tee: web over hTe − Tf/2, plus Tf × Rc and the fillet term. Example: hTe
    ''' 0.2, Tf 0.01, Tw 0.008 and Rc 0 give 0.195 × 0.008 = 0.00156.
    ''' </summary>
    Function AireCisaillementTe(ByVal MySection As Cls_Section, ByVal hTe As Double) As Double
        'Calcule l'aire de cisaillement de la section en Te
        'Identique au cas brute, mais l'ame est composée d'un seul élément (pas de largeur efficace)

        Dim MyAire As Double

        MyAire = (hTe - MySection.Tf / 2.0#) * MySection.Tw + (MySection.Tf / 2.0#) * 2.0# * MySection.Rc + 0.42920367320510344 * MySection.Rc ^ 2

        AireCisaillementTe = MyAire
    End Function

    ''' <summary>
    ''' Class of the gross doubly symmetric profile under MEd and NEd. The flange comes from
    ''' ClasseSemelleComprimee. The web comes from the compressed fraction alpha of its plastic
    ''' stress block, with a second check through a stress ratio Psi when that first gives class 3.
    ''' The result is the worse of flange and web.
    ''' </summary>
    Function ClasseSectionBruteProf(ByVal MEd As Double, ByVal NEd As Double, ByVal MySection As Cls_Section, ByVal FyAcier As Double, ByVal GammaM0 As Double, ByVal lIncendie As Boolean, ByRef ClasseF As Integer, ByRef ClasseW As Integer) As Integer
        'Calcule la classe de la section brute à LWO

        Dim ConvTraction As Double

        Dim hSect As Double, BfSup As Double, TfSup As Double, TwSec As Double
        Dim RcSup As Double, f As Double, Epsilon As Double
        Dim alpha As Double, MyYYPl As Double, MyAirePl As Double, zNInc As Double, Psi As Double
        Dim NInc As Double

        ConvTraction = Mod_ProprietesSections.ConventionTraction()

        hSect = MySection.Ht
        BfSup = MySection.Bf
        TfSup = MySection.Tf
        TwSec = MySection.Tw
        RcSup = MySection.Rc

        'Caractéristiques de classification
        '   Classe semelle comprimée
        ClasseF = Mod_ProprietesSections.ClasseSemelleComprimee(BfSup, TfSup, TwSec, RcSup, FyAcier, lIncendie)

        '   Elancement de l'âme
        f = ElancementAmeBruteProfile(hSect, TfSup, TwSec, RcSup)

        '   Classe âme comprimée
        If lIncendie Then
            ' In fire, epsilon is multiplied by 0.85, which tightens every limit.
            Epsilon = REDUCTIONEPSILONFIRE * Math.Sqrt(235.0# / FyAcier)
        Else
            Epsilon = Math.Sqrt(235.0# / FyAcier)
        End If

        '------------------------

        alpha = AlphaPlastiqueAmeSectionBruteProfile(hSect, BfSup, TfSup, TwSec, RcSup, FyAcier, 0.0#, 0.0#, 0.0#, 0.0#, GammaM0, 1.0#, MEd, NEd, zNInc)

        ' alpha 0 means no part of the web is in compression, so it is class 1.
        If alpha = 0.0# Then
            ClasseW = 1
        Else
            ClasseW = Mod_ProprietesSections.ClasseAmeComprimee(f, alpha, Epsilon)
            If ClasseW = 3 Then

                'Calcul du NEd INC
                NInc = 1000000.0#

                'Calcul du module forfaitaire élastique de flexion (MyYYel)
                MyYYPl = MySection.InertieYYProfile

                'Calcul de l'aire du profil
                MyAirePl = MySection.AireProfile

                'Calcul de l'abscisse du profil

                Dim MyzG As Double
                MyzG = hSect / 2.0#

                'rôle: détermination du paramètre psi de la section brute (parfaitement connu)
                Dim BoolET As Boolean
                BoolET = (MEd >= 0.0#)
                ' The sign of MEd swaps the two distance terms of the ratio. The leading axial
                ' term, −ConvTraction × NEd over the squash load, is the same in both branches.
                If BoolET Then
                    Psi = -ConvTraction * NEd / (MyAirePl * FyAcier * 1000000.0#) + (1.0# + ConvTraction * NEd / (MyAirePl * FyAcier * 1000000.0#)) * (MyzG - TfSup - RcSup) / (MyzG - hSect + TfSup + RcSup)
                Else
                    Psi = -ConvTraction * NEd / (MyAirePl * FyAcier * 1000000.0#) + (1.0# + ConvTraction * NEd / (MyAirePl * FyAcier * 1000000.0#)) * (MyzG - hSect + TfSup + RcSup) / (MyzG - TfSup - RcSup)
                End If

                ClasseW = Mod_ProprietesSections.ClasseAmeTroisOuQuatre(f, Epsilon, Psi)
            End If
        End If

        ClasseSectionBruteProf = Math.Max(ClasseF, ClasseW)

    End Function

    ''' <summary>
    ''' Clear web of a symmetric profile between the fillets, divided by Tw.
    ''' </summary>
    Private Function ElancementAmeBruteProfile(ByVal hSection As Double, ByVal Tf As Double, ByVal Tw As Double, ByVal Rc As Double) As Double
        'rôle    : détermination de l'élancement de  l'âme d'un profil
        ElancementAmeBruteProfile = (hSection - 2.0# * Tf - 2.0# * Rc) / Tw

    End Function

    ''' <summary>
    ''' alpha is the fraction of the clear web c = h − 2Tf − 2Rc on the compression side of the
    ''' plastic axis zANP, clamped to 0 or 1 when the axis falls outside the web. Example: h 0.3, Tf
    ''' 0.01, Rc 0.015 and zANP 0.1 give c = 0.25 and alpha = (0.275 − 0.1)/0.25 = 0.7 for a
    ''' positive MEd, and 0.3 for a negative one.
    ''' </summary>
    Private Function AlphaPlastiqueAmeSectionBruteProfile(ByVal hProf As Double, ByVal Bf As Double, ByVal Tf As Double, ByVal Tw As Double, ByVal Rc As Double, ByVal FyAcier As Double, ByVal EDalle As Double, ByVal LDalle As Double, ByVal zDalle As Double, ByVal FcK As Double, ByVal GammaM0 As Double, ByVal GammaC As Double, ByVal MEd As Double, ByVal NEd As Double, ByRef MplRd As Double) As Double
        'calcul trois  quantités fondamentales pour la classification en flexion simple de la section brute à LWO
        'alpha   : position plastique de l'âme
        'Mpl     : moment plastique brute (pas de coefficient partiel de sécurité)

        Dim alpha As Double, zANP As Double

        MomentPlastiqueSectionBruteProfile(MEd, NEd, hProf, Bf, Tf, Tw, Rc, FyAcier, FyAcier, EDalle, LDalle, zDalle, FcK, GammaM0, GammaC, zANP, MplRd)

        If MEd >= 0.0# Then
            If zANP > hProf - Tf - Rc Then
                alpha = 0.0#
            ElseIf zANP < Tf + Rc Then
                alpha = 1.0#
            Else
                alpha = (hProf - Tf - Rc - zANP) / (hProf - 2.0# * Tf - 2.0# * Rc)
            End If
        Else
            If zANP > hProf - Tf - Rc Then
                alpha = 1.0#
            ElseIf zANP < Tf + Rc Then
                alpha = 0.0#
            Else
                alpha = 1.0# - (hProf - Tf - Rc - zANP) / (hProf - 2.0# * Tf - 2.0# * Rc)
            End If
        End If

        AlphaPlastiqueAmeSectionBruteProfile = alpha
    End Function

    ''' <summary>
    ''' Forwards to MomentPlastiqueSectionBrute with both halves of the profile identical:
    ''' half-height h/2 and the same flange, fillet and web on each side. FyAcier is used for the
    ''' flanges and FyAme for the web.
    ''' </summary>
    Private Sub MomentPlastiqueSectionBruteProfile(ByVal MEd As Double, ByVal NEd As Double, ByVal hProf As Double, ByVal Bf As Double, ByVal Tf As Double, ByVal Tw As Double, ByVal Rc As Double, ByVal FyAcier As Double, ByVal FyAme As Double, ByVal EDalle As Double, ByVal LDalle As Double, ByVal zDalle As Double, ByVal FcK As Double, ByVal GammaM0 As Double, ByVal GammaC As Double, ByRef zANP As Double, ByRef MPlRd As Double)
        'rôle    : calcule la position plastique de l'effort normal positif ainsi que le moment pastique
        'ENTREE  :
        '           GammaM0         : coefficient partiel de sécurité sur la résistance acier (flexion)
        '           GammaC          : coefficient partiel dela résistance du béton

        'SORTIE  :
        '           zANP    : abscisse du centre de gravité à l'endroit plastique
        '           MPlRd   : moment pastique de la section

        Call Mod_ProprietesSections.MomentPlastiqueSectionBrute(MEd, NEd, hProf / 2.0#, hProf / 2.0#, Bf, Bf, Tf, Tf, Tw, Tw, Rc, Rc, FyAcier, FyAcier, FyAme, FyAme, EDalle, LDalle, zDalle, FcK, GammaM0, GammaC, zANP, MPlRd)

    End Sub

    ''' <summary>
    ''' Effective resistances of an unstiffened tee. The axial resistance comes from
    ''' AireEfficaceTeNonRaidi. The bending resistance comes from InertieEfficaceTeNonRaidi for both
    ''' moment signs, keeping the smaller. Each resistance is Fy × 1e6 × property / GammaM0.
    ''' </summary>
    Sub ProprietesEfficacesTeNonRaidi(ByVal MySection As Cls_Section, ByVal HTe As Double, ByVal FyAcier As Double, ByVal GammaM0 As Double, ByRef InertieYEff As Double, ByRef zANE_flexion As Double, ByRef WelYEff As Double, ByRef MRdEff As Double, ByRef AireEff As Double, ByRef NRdEff As Double)
        'calcule les propriétés efficaces lors du calcul au voilement local par la SEE
        'Type : sectionTE non raidi

        Dim InertieY As Double, MomentEff_Inf As Double, MomentEff_Sup As Double, LimitesClassesOut() As Double = Nothing

        InitialiseLimiteClasseSectionsOutstand(LimitesClassesOut)

        'Calcul de l'aire
        AireEff = AireEfficaceTeNonRaidi(MySection, HTe, FyAcier, LimitesClassesOut)

        NRdEff = AireEff * FyAcier * 1000000.0# / GammaM0

        'Calcul moments efficaces
        Dim zANE As Double, WelY As Double

        InertieEfficaceTeNonRaidi(MySection, HTe, FyAcier, LimitesClassesOut, 1.0#, InertieY, zANE, WelY)

        ' +1 puts the flange in compression; the −1 call below compresses the web tip instead.
        MomentEff_Sup = FyAcier * 1000000.0# * WelY / GammaM0

        'Si le signe de M est opposé, il faut calculer le moment efficace avec les caractéristiques réelles de l'âme et des congés
        InertieEfficaceTeNonRaidi(MySection, HTe, FyAcier, LimitesClassesOut, -1.0#, InertieY, zANE, WelY)

        MomentEff_Inf = FyAcier * 1000000.0# * WelY / GammaM0

        ' The governing bending resistance is the weaker of the two directions.
        MRdEff = Math.Min(MomentEff_Sup, MomentEff_Inf)
    End Sub

    ''' <summary>
    ''' Effective area as flange, fillet and web strips, with each strip of class 3 or better
    ''' counted in full.
    ''' </summary>
    Private Function AireEfficaceTeNonRaidi(ByVal MySection As Cls_Section, ByVal HTe As Double, ByVal FyAcier As Double, ByVal LimitesClassesOut() As Double) As Double
        'rôle    : calcule l'aire efficace dans le cas d'une section en Te non raidi
        Dim AireElts(2) As Double
        Dim Epsilon As Double

        Epsilon = Math.Sqrt(235.0# / FyAcier)

        'On traite d'abord le cas de l'aile de compression
        Dim Bw As Double, Beff As Double, Classw As Integer
        Dim Bp As Double, LambdaP As Double, Rho As Double

        Bw = (MySection.Bf - MySection.Tw) / 2.0# - MySection.Rc
        Classw = ClasseParoiConsoleLWO(Epsilon, Bw / MySection.Tf, LimitesClassesOut)

        If Classw <= 3 Then
            Beff = MySection.Bf
        Else

            'Calcul du Lambda_p bar
            LambdaP = Bw / MySection.Tf / (28.4 * Epsilon * Math.Sqrt(0.43#))
            Rho = (LambdaP - 0.188) / LambdaP ^ 2.0#

            'Calcul du Beff
            Beff = MySection.Tw + 2.0# * MySection.Rc + 2.0# * Rho * Bw
        End If

        AireElts(0) = Beff * MySection.Tf

        'traitons ensuite le cas du congé
        AireElts(1) = 0.42920367320510344 * MySection.Rc ^ 2.0#
        Bw = HTe - MySection.Tf - MySection.Rc
        Classw = ClasseParoiConsoleLWO(Epsilon, Bw / MySection.Tw, LimitesClassesOut)

        ' A class 4 web is cut to the class 3 limit length, 14ε × Tw. Example: ε 1 and Tw 0.008
        ' give 0.112.
        If Classw <= 3 Then
            Bp = Bw
        Else
            Bp = LimitesClassesOut(2) * Epsilon * MySection.Tw
        End If

        AireElts(2) = Bp * MySection.Tw

        AireEfficaceTeNonRaidi = 0.0#
        Dim i As Integer

        For i = 0 To 2
            AireEfficaceTeNonRaidi = AireEfficaceTeNonRaidi + AireElts(i)
        Next i
    End Function

    Private Sub InertieEfficaceTeNonRaidi(ByVal MySection As Cls_Section, ByVal HTe As Double, ByVal FyAcier As Double, ByVal LimitesClassesOut() As Double, ByVal SigneM As Double, ByRef InertieY As Double, ByRef zANE As Double, ByRef WModuleEff As Double)
        'rôle    : calcule le moment efficace dans le cas d'une section en Te non raidi

        Dim InertieYBrute As Double, Beff As Double
        Dim PsiCompr As Double, KappaV As Double, Bw As Double
        Dim zCGPlaque As Double, AireBrute As Double, zANEBrute As Double

        ProprietesElastiqueTeLWO(MySection, HTe, MySection.Bf, AireBrute, InertieYBrute, zANEBrute)

        If SigneM > 0.0# Then

            'Calcul de la largeur efficace sous compression
            Beff = Mod_ProprietesSections.LargeurEfficaceSemelleComprimee(MySection.Bf, MySection.Tf, MySection.Tw, MySection.Rc, FyAcier)

            'Calcul du module élastique de flexion efficace
            ProprietesElastiqueTeLWO(MySection, HTe, Beff, AireBrute, InertieY, zANE)

            ' The modulus uses the extreme fibre farther from the axis, either the flange face or
            ' the tip.
            WModuleEff = InertieY / Math.Max(zANE, HTe - zANE)
        Else

            ' PsiCompr is the ratio of the stress at the web root (Tf + Rc) to the stress at the
            ' tip, about the gross elastic axis.
            PsiCompr = (MySection.Tf + MySection.Rc - zANEBrute) / (HTe - zANEBrute)

            'Détermination de l'abscisse efficace de la petite plaque soumise à sa propre fibre inférieure
            'Position du centre de gravité par rapport à l'axe x' de la tôle

            'Calcul du facteur de voilement local
            Bw = HTe - MySection.Tf - MySection.Rc
            KappaV = CoefficientVoilementAmeFlechie(PsiCompr)

            'Détermination de la largeur efficace de l'âme sous la semelle tendue
            Beff = Mod_ProprietesSections.ReductionLargeurEfficaceConsoleComprimee(Bw, MySection.Tw, Math.Sqrt(235.0# / FyAcier), KappaV)

            'Détermination du centre de gravité de la petite plaque
            zCGPlaque = MySection.Tf + MySection.Rc + Beff * Bw
            ProprietesElastiqueTeLWO(MySection, zCGPlaque, MySection.Bf, AireBrute, InertieY, zANE)
            WModuleEff = InertieY / Math.Max(zANE, zCGPlaque - zANE)

        End If
    End Sub

    ''' <summary>
    ''' Buckling factor for a wall with one free edge under stress ratio Psi: 0.43 at Psi ≥ 1, the
    ''' quadratic 0.57 − 0.21·Psi + 0.07·Psi² from 1 down to −3, then 1.83. The quadratic gives 0.43
    ''' at Psi 1 and 1.83 at −3, so the branches join. Example: Psi 0 gives 0.57 and Psi −1 gives
    ''' 0.85.
    ''' </summary>
    Private Function CoefficientVoilementAmeFlechie(ByVal Psi As Double) As Double
        'Calcule le coefficient de voilement local pour une paroi soumise à sa propre flexion

        If Psi >= 1.0# Then
            CoefficientVoilementAmeFlechie = 0.43
        ElseIf Psi >= -3.0# Then
            CoefficientVoilementAmeFlechie = 0.57 - 0.21 * Psi + 0.07 * Psi ^ 2.0#
        Else
            CoefficientVoilementAmeFlechie = 1.83
        End If
    End Function

    ''' <summary>
    ''' Flange-only resistance: effective flange area × lever arm Ht − Tf between the two flange
    ''' centroids × Fy / GammaM0. With lSemEff, the width is capped at Tw + 2Rc + 2 × 14 × Tf.
    ''' Example: Bf 0.2, Tw 0.008, Rc 0.015 and Tf 0.01 give a cap of 0.318, so Bf 0.2 governs.
    ''' </summary>
    Sub MomentPlastiqueBruteMfRd(ByVal MySection As Cls_Section, ByVal lSemEff As Boolean, ByVal FyAcier As Double, ByVal GammaM0 As Double, ByRef MfRd As Double)
        'Calcule la résistance plastique de la semelle supérieure seule selon EN 1993-1-3, 5.4.4(2a)

        Dim LimitesClasses() As Double = Nothing

        If lSemEff Then
            InitialiseLimiteClasseSectionsOutstand(LimitesClasses)
        End If

        Dim Beff As Double, A_Tree As Double, hAT As Double

        With MySection
            If lSemEff Then
                Beff = Math.Min(.Bf, .Tw + 2.0# * .Rc + 2.0# * LimitesClasses(2) * .Tf)
            Else
                Beff = .Bf
            End If

            A_Tree = Beff * .Tf
            hAT = .Ht - .Tf

            MfRd = A_Tree * hAT * FyAcier * 1000000.0# / GammaM0

        End With
    End Sub

    ''' <summary>
    ''' Plastic resistance of the profile through its web. In the standard case it is the stored
    ''' plastic modulus × Fy / GammaM0. With lSemEff and a slender flange, bSemEff switches to a
    ''' five-strip model with a narrowed flange.
    ''' </summary>
    Sub MomentPlastiqueBruteWebMpRd(ByVal MySection As Cls_Section, ByVal lSemEff As Boolean, ByVal FyAcier As Double, ByVal GammaM0 As Double, ByRef MplRd As Double)

        'Calcul de la résistance plastique de l'âme principale selon 5.4.4(2b) de la NBN-EN 1993-1-3

        Dim i As Integer
        Dim AireTr() As Double
        Dim zGtr(4) As Double, AT1_Beff As Double, aT3 As Double
        Dim LimitesClasses() As Double = Nothing
        Dim bSemEff As Boolean = False
        ReDim AireTr(4)

        Dim NPlTr() As Double
        Dim Epsilon As Double, MyElanceAT1 As Double
        ReDim NPlTr(4)

        Epsilon = Math.Sqrt(235.0# / FyAcier)

        With MySection
            If lSemEff Then '5.4.4(2b)

                InitialiseLimiteClasseSectionsOutstand(LimitesClasses)

                'Si la semelle supérieure est stable sous sa propre flexion (pas réduite), on arrimer tout de suite à la solution finale
                MyElanceAT1 = ((.Bf - .Tw) / 2.0# - .Rc) / .Tf

                If MyElanceAT1 > LimitesClasses(2) * Epsilon Then
                    'on garde une partie de la semelle pour AT1
                    AT1_Beff = .Tw + 2.0# * .Rc + 2.0# * LimitesClasses(2) * Epsilon * .Tf
                    bSemEff = True
                End If
            End If

            If bSemEff Then


                AireTr(0) = AT1_Beff * .Tf
                zGtr(0) = .Ht - .Tf / 2.0#

                'Congé
                AireTr(1) = 0.42920367320510344 * .Rc ^ 2.0# + .Rc * .Tw
                zGtr(1) = .Ht - .Tf - Mod_Declarations.COEFZGCONGES * .Rc

                'Ame
                aT3 = .Ht - 2.0# * .Tf - 2.0# * .Rc
                AireTr(2) = aT3 * .Tw
                zGtr(2) = .Ht / 2.0#

                'Autre congé et table
                AireTr(3) = AireTr(1)
                zGtr(3) = .Tf + Mod_Declarations.COEFZGCONGES * .Rc

                AireTr(4) = .Bf * .Tf
                zGtr(4) = .Tf / 2.0#


                For i = 0 To 4
                    NPlTr(i) = AireTr(i) * FyAcier * 1000000.0#
                Next i

                If NPlTr(1) + NPlTr(0) < NPlTr(2) + NPlTr(3) + NPlTr(4) Then
                    'L'axe neutre passe dans l'âme principale
                    Dim Katt As Double, zGan As Double

                    ' Katt places the plastic axis in the clear web: 0.5 when strips 0 and 4 carry
                    ' equal force, shifted by their force difference over twice the web force.
                    Katt = 0.5# + (NPlTr(0) - NPlTr(4)) / 2.0# / NPlTr(2)

                    zGan = .Tf + .Rc + Katt * aT3

                    MplRd = (NPlTr(0) * (zGtr(0) - zGan) + NPlTr(1) * (zGtr(1) - zGan) + (1.0# - Katt) * NPlTr(2) * (1.0# - Katt) * aT3 / 2.0# + Katt * NPlTr(2) * Katt * aT3 / 2.0# + NPlTr(3) * (zGan - zGtr(3)) + NPlTr(4) * (zGan - zGtr(4))) / GammaM0
                Else
                    ' The remaining case is only reported through GestionErreursACB.
                    GestionErreursACB("Mod_ProprietesSectionsLWO", "MomentPlastiqueBruteWebMpRd", "Case not possible - contact hotline")
                End If
            Else
                Dim WAout As Double

                'Cas standard (5.4.4(2a))
                WAout = .ModulePlastiqueYYProfile

                ' Standard case: plastic modulus times yield strength, divided by GammaM0.
                MplRd = WAout * FyAcier * 1000000.0# / GammaM0

            End If
        End With
    End Sub

    ''' <summary>
    ''' Torsion constant at an opening. The two tees above and below it are (Ht − hOuv)/2 ∓
    ''' Excentricite deep, and their constants from InertieTeRaidiZTorsion are added; without a
    ''' stiffener, zero dimensions are passed. Example: Ht 0.4, hOuv 0.2 and Excentricite 0.02 give
    ''' tees 0.08 and 0.12 deep.
    ''' </summary>
    Function InertieTorsionLWOSectionOuv(ByVal MySection As Cls_Section, ByVal hOuv As Double, ByVal Excentricite As Double, ByVal lRaidi As Boolean, ByVal Raidisseur As struc_Raidisseur) As Double
        'Calcule l'inertie en torsion d'une section ouverte selon l'AGC R-F-d-PRA-267

        Dim Bf As Double, zJt1 As Double, zJt2 As Double
        Dim hBrute As Double, Tf As Double, ai As Double, Bs As Double, Ts As Double, Tw As Double, Rc As Double

        With MySection
            Bf = .Bf
            Tf = .Tf
            Tw = .Tw
            Rc = .Rc
            hBrute = .Ht
            ai = hBrute - 2.0# * Tf
            zJt1 = (hBrute - hOuv) / 2.0# - Excentricite
            zJt2 = (hBrute - hOuv) / 2.0# + Excentricite
            If lRaidi Then
                Bs = Raidisseur.bSl
                Ts = Raidisseur.tSl
            Else
                Bs = 0.0#
                Ts = 0.0#
            End If

            InertieTorsionLWOSectionOuv = InertieTeRaidiZTorsion(zJt1, Bf, Tf, Tw, Rc, Bs, Ts) + InertieTeRaidiZTorsion(zJt2, Bf, Tf, Tw, Rc, Bs, Ts)
        End With
    End Function

    ''' <summary>
    ''' Torsion constant of the gross profile as a sum of three parts. Two flange terms carry a
    ''' Tf/Bf correction. The web term is Tw³ × (Ht − 2Tf)/3. A junction term is built from Tf, Rc
    ''' and Tw.
    ''' </summary>
    Function InertieTorsionLWOSectionBrute(ByVal MySection As Cls_Section) As Double
        'Calcule l'inertie de torsion d'une section brute à LWO

        Dim Bf As Double, ai As Double, hBrute As Double, Tf As Double, Tw As Double, Rc As Double

        With MySection
            Bf = .Bf
            Tf = .Tf
            Tw = .Tw
            Rc = .Rc
            hBrute = .Ht
            ai = hBrute - 2.0# * Tf
            InertieTorsionLWOSectionBrute = 2.0# / 3.0# * Bf * Tf ^ 3.0# * (1.0# - 0.63 * Tf / Bf * (1.0# - (Tf / Bf) ^ 4.0# / 12.0#)) + Tw ^ 3.0# * ai / 3.0# + (2.0# * Tw / Tf * (0.1 * Rc / Tf + 0.15) * ((Tf + Rc) ^ 2.0# + Tw * (Rc + Tw / 4.0#)) ^ 4.0#) / (2.0# * Rc + Tf) ^ 4.0#

        End With
    End Function

    ''' <summary>
    ''' Weak-axis inertia of the gross profile: two flanges at Bf³·Tf/12, the web Tw³ over Ht − 2Tf,
    ''' and the fillets' own term plus their area times the square of their offset Tw/2 + Kappa × Rc
    ''' from the web axis.
    ''' </summary>
    Function InertieFlexionAxeFaibleLWOSectionBrute(ByVal MySection As Cls_Section) As Double
        'Calcule l'inertie à la flexion axe faible d'une section brute à LWO

        Dim aSh As Double, Kappa As Double

        With MySection
            aSh = .Ht - 2.0# * .Tf
            Kappa = 0.22336793894575213
            InertieFlexionAxeFaibleLWOSectionBrute = 2.0# * .Bf ^ 3 * .Tf / 12.0# + .Tw ^ 3 * aSh / 12.0# + 0.0302 * .Rc ^ 4.0# + (0.8584073464102069 * .Rc ^ 2.0#) * (.Tw / 2.0# + Kappa * .Rc) ^ 2.0#
        End With
    End Function

    ''' <summary>
    ''' Starts from the gross weak-axis inertia and removes the web strip of height hOuv. With a
    ''' stiffener it adds a pair of legs, one on each side of the web. Their own term is 2 × tSl ×
    ''' bSl³/12 = bSl³·tSl/6. Their area 2 × bSl × tSl sits at (Tw + bSl)/2 from the web axis, which
    ''' gives bSl × tSl/2 × (Tw + bSl)².
    ''' </summary>
    Function InertieFlexionAxeFaibleLWOSectionOuv(ByVal MySection As Cls_Section, ByVal hOuv As Double, ByVal lRaidi As Boolean, ByVal Raidisseur As struc_Raidisseur) As Double
        'Calcule l'inertie de flexion d'axe faible d'une section ouverte selon l'AGC R-F-d-PRA-267

        With MySection
            InertieFlexionAxeFaibleLWOSectionOuv = InertieFlexionAxeFaibleLWOSectionBrute(MySection) - hOuv * .Tw ^ 3.0# / 12.0#
            If lRaidi Then
                InertieFlexionAxeFaibleLWOSectionOuv = InertieFlexionAxeFaibleLWOSectionOuv + Raidisseur.bSl ^ 3.0# * Raidisseur.tSl / 6.0# + Raidisseur.bSl * Raidisseur.tSl / 2.0# * (.Tw + Raidisseur.bSl) ^ 2.0#
            End If
        End With
    End Function

    ''' <summary>
    ''' Elastic area, centroid and inertia of the net profile through an opening, plus a slab
    ''' transformed by CEq when Moment &gt; 0. Depths run from the flange face at z = 0 toward the
    ''' slab, which lies beyond hBrute at distance zDalle. The opening, hOuv high, is centred at
    ''' Ht/2 + Excentricite, and the web pieces on either side stop at the fillets. A Moment of zero
    ''' or less leaves the slab out.
    ''' </summary>
    Sub ProprietesSectionNetteLWOMixte(ByVal MySection As Cls_Section, ByVal hOuv As Double, ByVal Excentricite As Double, ByVal lRaidi As Boolean, ByVal lDoubleRaid As Boolean, ByVal MyRaid As struc_Raidisseur, ByVal LDalle As Double, ByVal EDalle As Double, ByVal zDalle As Double, ByVal CEq As Double, ByVal Moment As Double, ByRef Aire As Double, ByRef InertieY As Double, ByRef zGANE As Double)
        'rôle    : calculer les propriétés de la section avec prise en compte des trous

        Dim Ii(8) As Double
        Dim ai(8) As Double
        Dim zGti(8) As Double
        Dim i As Integer
        Dim MyMoment As Double
        Dim COEFZGCONGES As Double
        Dim COEFINERTIEROT As Double
        Dim INERTIECONGES As Double
        Dim Bf As Double, Tf As Double, Tw As Double, Rc As Double, zGtAme1 As Double, zGtAme2 As Double
        Dim hBrute As Double, Ys1 As Double, Ys2 As Double
        Dim SQ2 As Double

        SQ2 = Math.Sqrt(2.0#)
        COEFZGCONGES = 0.22336793894575213
        COEFINERTIEROT = 0.0151

        With MySection
            Bf = .Bf
            Tf = .Tf
            Tw = .Tw
            Rc = .Rc
            hBrute = .Ht
            zGtAme1 = hBrute / 2.0# + Excentricite
            zGtAme2 = hBrute / 2.0# - Excentricite
            ' Ys1 is the depth of the opening's near edge; Ys2 is the distance from its far edge
            ' to the other face. Each web piece is that length less Tf + Rc. Example: Ht 0.4,
            ' Excentricite 0.02 and hOuv 0.2 give Ys1 = 0.12 and Ys2 = 0.08.
            Ys1 = zGtAme1 - hOuv / 2.0#
            Ys2 = zGtAme2 - hOuv / 2.0#

            'semelle supérieure
            ai(0) = Bf * Tf
            zGti(0) = Tf / 2.0#
            Ii(0) = Tf ^ 3 * Bf / 12.0#

            'Congé supérieur
            ai(1) = (0.8584073464102069 * Rc ^ 2.0#) / 2.0# + Rc * Tw
            If Rc = 0.0# Then
                zGti(1) = Tf
            Else
                zGti(1) = Tf + (COEFZGCONGES * Rc * (0.8584073464102069 * Rc ^ 2.0# / 2.0#) + Rc / 2.0# * Rc * Tw) / ai(1)
            End If
            ' Fillet block inertia: the own terms of the fillets and of the Rc × Tw strip, each
            ' shifted to the block centroid zGti(1).
            INERTIECONGES = COEFINERTIEROT * Rc ^ 4.0# + (Tw * Rc ^ 3.0# / 12.0#) + Tw * Rc * (Tf + Rc / 2.0# - zGti(1)) ^ 2.0# + (0.8584073464102069 * Rc ^ 2.0#) / 2.0# * (Tf + COEFZGCONGES * Rc - zGti(1)) ^ 2.0#
            Ii(1) = INERTIECONGES

            'Ame
            ai(2) = (Ys1 - Tf - Rc) * Tw
            zGti(2) = Tf + Rc + (Ys1 - Tf - Rc) / 2.0#
            Ii(2) = (Ys1 - Tf - Rc) ^ 3.0# * Tw / 12.0#

            ai(3) = (Ys2 - Tf - Rc) * Tw
            ' The far web piece starts at the far edge of the opening, zGtAme1 + hOuv/2.
            zGti(3) = zGtAme1 + hOuv / 2.0# + (Ys2 - Tf - Rc) / 2.0#
            Ii(3) = (Ys2 - Tf - Rc) ^ 3.0# * Tw / 12.0#

            'congé inférieur
            ai(4) = ai(1)
            If Rc = 0.0# Then
                zGti(4) = hBrute - Tf
            Else
                zGti(4) = hBrute - Tf - (COEFZGCONGES * Rc * (0.8584073464102069 * Rc ^ 2.0# / 2.0#) + Rc / 2.0# * Rc * Tw) / ai(4)
            End If
            Ii(4) = Ii(1)

            'Semelle
            ai(5) = Bf * Tf
            zGti(5) = hBrute - Tf / 2.0#
            Ii(5) = Tf ^ 3.0# * Bf / 12.0#

            'Raidisseur supérieur
            If lRaidi Then
                ai(6) = 2.0# * MyRaid.bSl * MyRaid.tSl
                zGti(6) = Ys1 - (1.0# + SQ2) / 2.0# * MyRaid.tSl
                Ii(6) = 2.0# * MyRaid.bSl * MyRaid.tSl ^ 3.0# / 12.0#
            Else
                ai(6) = 0.0#
                zGti(6) = 0.0#
                Ii(6) = 0.0#
            End If

            'Raidisseur inférieur
            If lRaidi Then
                ai(7) = 2.0# * MyRaid.bSl * MyRaid.tSl
                zGti(7) = hBrute - Ys2 + (1.0# + SQ2) / 2.0# * MyRaid.tSl
                Ii(7) = 2.0# * MyRaid.bSl * MyRaid.tSl ^ 3.0# / 12.0#
            Else
                ai(7) = 0.0#
                zGti(7) = 0.0#
                Ii(7) = 0.0#
            End If

            'Dalle supérieure
            If Moment > 0.0# Then
                ' Slab area and inertia are divided by CEq to express the concrete in steel terms.
                ai(8) = LDalle * EDalle / CEq
                zGti(8) = hBrute + zDalle + EDalle / 2.0#
                Ii(8) = LDalle * (EDalle ^ 3.0#) / 12.0# / CEq
            Else
                ai(8) = 0.0#
                zGti(8) = 0.0#
                Ii(8) = 0.0#
            End If


            'Recherche du centre de gravité par rapport à l'axe x' de la tôle

            MyMoment = 0.0#
            Aire = 0.0#
            For i = 0 To 8
                MyMoment = MyMoment + ai(i) * zGti(i)
                Aire = Aire + ai(i)
            Next i

            ' Aire must be non-zero; every strip may vanish only for a degenerate section.
            zGANE = MyMoment / Aire

            'Affiner le cg de la section
            If zGANE > hBrute + zDalle And Moment > 0 Then
                Dim EpsilonX As Double, Boo As Boolean, Ydalle As Double, hDalle As Double, NbIterat As Integer
                Dim Temp_yg As Double, Sums As Double
                Temp_yg = zGANE
                NbIterat = 0
                Ydalle = hBrute + zDalle + EDalle
                EpsilonX = EDalle / 1000.0#
                Boo = True

                Do While Boo
                    NbIterat = NbIterat + 1
                    Sums = Math.Min(Ydalle - zGANE, EDalle)
                    hDalle = Sums
                    ai(8) = LDalle * hDalle / CEq
                    zGti(8) = Ydalle - hDalle / 2.0#
                    Ii(8) = LDalle * (hDalle ^ 3.0#) / 12.0# / CEq

                    'Calcul du cg et de l'aire
                    MyMoment = 0.0#
                    Aire = 0.0#
                    For i = 0 To 8
                        MyMoment = MyMoment + ai(i) * zGti(i)
                        Aire = Aire + ai(i)
                    Next i

                    zGANE = MyMoment / Aire
                    Boo = (Math.Abs(zGANE - Temp_yg) > (EpsilonX) And (NbIterat <> 100))
                Loop

            End If

            'calcule de l'inertie
            InertieY = 0.0#

            For i = 0 To 8
                ' Parallel-axis sum about the final zGANE, slab included when it was counted.
                InertieY = InertieY + Ii(i) + ai(i) * ((zGti(i) - zGANE) ^ 2.0#)
            Next i
        End With
    End Sub

    ''' <summary>
    ''' Steel-only net properties through an opening. Two tees of depth zGAme1 and zGAme2 = (Ht −
    ''' hOuv)/2 ∓ Excentricite each get a flange, a fillet, a web of length depth − Tf, and zero,
    ''' one or two stiffener legs at the tip. The two tees mirror each other about the section. The
    ''' area centroid zGANE is measured from one flange face, and the inertia is found by parallel
    ''' axes.
    ''' </summary>
    Sub ProprietesSectionNetteLWO(ByVal MySection As Cls_Section, ByVal hOuv As Double, ByVal Excentricite As Double, ByVal lRaidi As Boolean, ByVal lDoubleRaid As Boolean, ByVal MyRaid As struc_Raidisseur, ByRef Aire As Double, ByRef Inertie As Double, ByRef zGANE As Double)
        'rôle    : calculer les propriétés de la section avec prise en compte des trous
        'récupère les propriétés d'un triplet de tôles nettes de trous

        Dim NbRaidisseurs As Double
        Dim Ii(7) As Double
        Dim ai(7) As Double
        Dim zGti(7) As Double
        Dim i As Integer
        Dim MyMoment As Double
        Dim COEFZGCONGES As Double
        Dim COEFINERTIEROT As Double
        Dim Bf As Double, Tf As Double, Tw As Double, Rc As Double
        Dim hBrute As Double, Ys1 As Double, Ys2 As Double
        Dim SQ2 As Double
        Dim zGAme1 As Double, zGAme2 As Double

        SQ2 = Math.Sqrt(2.0#)
        COEFZGCONGES = 0.22336793894575213
        COEFINERTIEROT = 0.0151

        With MySection
            Bf = .Bf
            Tf = .Tf
            Tw = .Tw
            Rc = .Rc
            hBrute = .Ht
            zGAme1 = (hBrute - hOuv) / 2.0# - Excentricite
            zGAme2 = (hBrute - hOuv) / 2.0# + Excentricite

            ' Ys1 belongs to the tee at z = 0 and comes from zGAme2; Ys2 belongs to the far tee
            ' and comes from zGAme1. Example: Ht 0.4, hOuv 0.2, Excentricite 0.02 and Tf 0.01 give
            ' Ys1 = 0.11 and Ys2 = 0.07.
            Ys1 = zGAme2 - Tf
            Ys2 = zGAme1 - Tf

            If lRaidi Then
                If lDoubleRaid Then
                    NbRaidisseurs = 2.0#
                Else
                    NbRaidisseurs = 1.0#
                End If
            Else
                NbRaidisseurs = 0.0#
            End If

            'semelle supérieure
            ai(0) = Bf * Tf
            zGti(0) = Tf / 2.0#
            Ii(0) = Bf * Tf ^ 3 / 12.0#

            'Congé supérieur
            ai(1) = (0.8584073464102069 * Rc ^ 2.0#) / 2.0#
            zGti(1) = Tf + COEFZGCONGES * Rc
            Ii(1) = COEFINERTIEROT * Rc ^ 4.0#

            'Ame supérieur
            ai(2) = Ys1 * Tw
            zGti(2) = Ys1 / 2.0# + Tf
            Ii(2) = Ys1 ^ 3.0# * Tw / 12.0#

            'Raidisseur supérieur
            ai(3) = NbRaidisseurs * MyRaid.bSl * MyRaid.tSl
            zGti(3) = zGAme2 - MyRaid.tSl * (1.0# + SQ2) / 2.0#
            Ii(3) = NbRaidisseurs * MyRaid.bSl * MyRaid.tSl ^ 3.0# / 12.0#

            'Raidisseur inférieur
            ai(4) = ai(3)
            ' The far tee's stiffener mirrors the near one, placed (1 + √2)/2 × tSl inside its tee
            ' tip.
            zGti(4) = hBrute - (zGAme1 - MyRaid.tSl * (1 + SQ2) / 2.0#)
            Ii(4) = Ii(3)

            'Ame inférieure
            ai(5) = Ys2 * Tw
            zGti(5) = hBrute - Ys2 / 2.0# - Tf
            Ii(5) = Ys2 ^ 3.0# * Tw / 12.0#

            'congé inférieur
            ai(6) = ai(1)
            zGti(6) = hBrute - (Tf + COEFZGCONGES * Rc)
            Ii(6) = Ii(1)

            'Semelle
            ai(7) = ai(0)
            zGti(7) = hBrute - zGti(0)
            Ii(7) = Ii(0)


            'Recherche du centre de gravité par rapport à l'axe x' de la tôle

            MyMoment = 0.0#
            Aire = 0.0#
            For i = 0 To 7
                MyMoment = MyMoment + ai(i) * zGti(i)
                Aire = Aire + ai(i)
            Next i

            ' Area centroid from the z = 0 flange face; Aire must be non-zero.
            zGANE = MyMoment / Aire


            'calcule de l'inertie
            Inertie = 0.0#

            For i = 0 To 7
                Inertie = Inertie + Ii(i) + ai(i) * (zGANE - zGti(i)) ^ 2.0#
            Next i
        End With
    End Sub

    ''' <summary>
    ''' Same adjustment as InertieFlexionAxeFaibleLWOSectionOuv, applied to a gross inertia supplied
    ''' by the caller.
    ''' </summary>
    Function InertieZSectionNetteLWO(ByVal InertieBrute As Double, ByVal MySection As Cls_Section, ByVal hOuv As Double, ByVal lRaidi As Boolean, ByVal MyRaid As struc_Raidisseur) As Double
        'Calcule le moment d'inertie de la section nette et efficace au voilement par cisaillement - NBN-EN 1993-1-5, 5.6.2(3)

        With MySection
            InertieZSectionNetteLWO = InertieBrute - hOuv * .Tw ^ 3.0# / 12.0#
            If lRaidi Then
                InertieZSectionNetteLWO = InertieZSectionNetteLWO + MyRaid.bSl ^ 3.0# * MyRaid.tSl / 6.0# + MyRaid.bSl * MyRaid.tSl * (MyRaid.bSl + .Tw) ^ 2.0# / 2.0#
            End If
        End With

    End Function

End Module
