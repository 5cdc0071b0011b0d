''' <summary>
''' Holds a steel grade taken either from the binary database, with thickness ranges in Plages and
''' EpMax, or from user values flagged by lUser; LimiteFy, LimiteFu and BetaWGorge branch on lUser
''' to choose their source.
''' </summary>
Public Class Cls_SteelNew

    Private Const DEFAULTNUANCE As String = "S235"
    Private Const DEFAULTQUALITE As String = "JR/J0"
    Private Const DEFAULTREDUCTION As String = "EC3"

    Public Nuance As String
    Public Qualite As String
    Public Reduction As String
    Public NormeProduit As String
    Public lUser As Boolean
    Public FyImpose As Double
    Public FuImpose As Double
    Public EpMax As Double 'epaisseur limite pour les aciers issus de la base. pour ACIER_FORF on utilise la première plage
    ' ainsi pour les aciers sélectionnés dans la base le caractère artisanal est conservé avec ces 2 propriétés
    Public Plages As List(Of strucPlage)
    Public iBase As Int16 'indice dans la Base binaire
    Public iStandart As Int16
    Public iTabStandart As Int16
    Public Const FYDEFAULT As Double = 235
    Public Const FUDEFAULT As Double = 400
    Public Rho As Double = RHOACIER

    ' INIT
    Public Sub New()
        ' A new steel has an empty Plages and EpMax 0, so LimiteFy and LimiteFu return -1 until
        ' TransfertFromBase or TransfertFrom fills the ranges, unless values are imposed.
        lUser = False
        Nuance = DEFAULTNUANCE
        Qualite = DEFAULTQUALITE
        Reduction = DEFAULTREDUCTION
        Plages = New List(Of strucPlage)
        FyImpose = FYDEFAULT
        FuImpose = FUDEFAULT
    End Sub

    ''' <summary>
    ''' Sets the names only; no database lookup happens here, so the same empty-Plages rule applies.
    ''' </summary>
    Public Sub New(ByVal MyNuance As String, ByVal MyQualite As String, ByVal MyReduc As String)
        lUser = False
        Nuance = MyNuance
        Reduction = MyReduc
        Qualite = MyQualite
        FyImpose = FYDEFAULT
        FuImpose = FUDEFAULT
        Plages = New List(Of strucPlage)
    End Sub

    ''' <summary>
    ''' Copies every field of MySteel except Rho; Plages is refilled entry by entry, so the two
    ''' objects keep separate lists.
    ''' </summary>
    Public Sub TransfertFrom(ByVal MySteel As Cls_SteelNew)
        Nuance = MySteel.Nuance
        Qualite = MySteel.Qualite
        Reduction = MySteel.Reduction
        lUser = MySteel.lUser
        EpMax = MySteel.EpMax
        Plages.Clear()
        For i = 0 To MySteel.Plages.Count - 1
            Plages.Add(MySteel.Plages(i))
        Next
        FyImpose = MySteel.FyImpose
        FuImpose = MySteel.FuImpose
        iStandart = MySteel.iStandart
        iBase = MySteel.iBase
        NormeProduit = MySteel.NormeProduit
        iTabStandart = MySteel.iTabStandart
    End Sub

    ''' <summary>
    ''' lModifA is only ever set to True and never cleared, so the caller must start it False and
    ''' may pass it through several transfers to collect any change; changes limited to Plages,
    ''' iStandart, NormeProduit, iBase or iTabStandart do not raise it.
    ''' </summary>
    Public Sub TransfertFrom(ByVal MySteel As Cls_SteelNew, ByRef lModifA As Boolean)
        'le steel objet est transféré dans ME

        If Nuance <> MySteel.Nuance Then lModifA = True
        Nuance = MySteel.Nuance

        If Qualite <> MySteel.Qualite Then lModifA = True
        Qualite = MySteel.Qualite

        If Reduction <> MySteel.Reduction Then lModifA = True
        Reduction = MySteel.Reduction

        If lUser <> MySteel.lUser Then lModifA = True
        lUser = MySteel.lUser

        If EpMax <> MySteel.EpMax Then lModifA = True
        EpMax = MySteel.EpMax

        Plages.Clear()
        For i = 0 To MySteel.Plages.Count - 1
            Plages.Add(MySteel.Plages(i))
        Next

        If FyImpose <> MySteel.FyImpose Then lModifA = True
        FyImpose = MySteel.FyImpose

        If FuImpose <> MySteel.FuImpose Then lModifA = True
        FuImpose = MySteel.FuImpose

        iStandart = MySteel.iStandart
        NormeProduit = MySteel.NormeProduit

        iBase = MySteel.iBase
        iTabStandart = MySteel.iTabStandart

    End Sub

    ''' <summary>
    ''' The Nuance and Qualite parameters hide the fields of the same name, so they serve only as
    ''' search keys and this method leaves the object's own Nuance and Qualite unchanged.
    ''' </summary>
    Public Sub TransfertFromBase(ByVal FileName As String, ByVal Nuance As String, ByVal Qualite As String, ByVal Norm As String, ByRef lOK As Boolean)
        'cette procédure récupère toutes les données concernant un acier
        'Lecture <=> Acces directe dans le binaire

        '*** ATTENTION SERA EGALEMENT COPIEE DANS RDCONNECTSECTIONS.MODULES ***


        Dim F As Int32 = 10
        Dim ibloc As Int32
        Dim nblocs As Int16

        Dim i As Int32
        Dim ib As Int32
        Dim lok2 As Boolean
        Dim sz1 As Int16
        Dim sz2 As Int16
        Dim sz3 As Int16
        Dim sz4 As Int32
        Dim AdrSteels As Int32
        Dim nuA As String
        Dim quA As String
        Dim noA As String
        Dim EpMaxA As Single
        Dim AdrBase As Int32
        Dim x As Int16

        ' Cleared first so that a missing file, a grade not found or any exception all end with
        ' lOK False; it turns True only at the very end of a full read.
        lOK = False

        ' verification existence fichier
        If Not Microsoft.VisualBasic.FileIO.FileSystem.FileExists(FileName) Then Exit Sub

        ' File number 10 is fixed, so FileOpen throws if that number is already open elsewhere;
        ' every exception is caught without a message, and Finally always closes the file.
        Try
            ' ouverture
            FileOpen(F, FileName, OpenMode.Binary)
            ' recuperer adresse des aciers
            FileGet(F, AdrSteels, 10)
            ' recuperer adresse de la base
            FileGet(F, AdrBase, 14)
            ' recuperer la taille de chaque valeur de champs Record
            FileGet(F, sz1, 30)
            ' The three 2-byte values read here are the byte widths of the grade, quality and norm
            ' name fields at the start of each steel record.
            FileGet(F, sz2, 32)
            FileGet(F, sz3, 34)
            ' recuperer le nombre d'aciers enregistres
            FileGet(F, nblocs, AdrSteels)
            ' nombre total d'octets pour un acier
            FileGet(F, sz4, AdrSteels + 2)
            ' ib is 1-based, and the loop stops at the first match, so afterwards ibloc still
            ' points at the matching record.
            ib = 0
            lok2 = False
            While ib < nblocs And Not lok2
                ib += 1
                ' Records follow a 2-byte count and a 4-byte record size at AdrSteels, so record
                ' ib starts at AdrSteels + 6 + (ib - 1) * sz4; with sz4 = 100 the third record
                ' begins at AdrSteels + 206.
                ibloc = AdrSteels + 2 + 4 + (ib - 1) * sz4
                nuA = FileGetString(F, ibloc, sz1).Trim
                quA = FileGetString(F, ibloc + sz1, sz2).Trim
                noA = FileGetString(F, ibloc + sz1 + sz2, sz3).Trim
                ' All three trimmed names must equal the keys for a record to match.
                lok2 = (nuA = Nuance And quA = Qualite And noA = Norm)
            End While
            If lok2 Then
                ' acier trouvé, on récupère les plages d'épaisseur
                ' remarque: la variable iBloc pointe sur le bloc d'épaisseurs
                GetSteelInBase(F, ibloc + sz1 + sz2 + sz3, iBase, iStandart, EpMaxA, Plages)
                EpMax = EpMaxA
                ' recherche de la position de l'acier dans la table standart ACB
                i = 0
                lok2 = False
                'Lecture
                FileGet(F, nblocs, AdrBase)
                ' The second table starts with a count, followed by that many 2-byte ids; the loop
                ' leaves i as the 1-based position of iStandart.
                While i < nblocs And Not lok2
                    i += 1
                    'Lecture
                    FileGet(F, x, AdrBase + 2 + (i - 1) * 2)
                    lok2 = (x = iStandart)
                End While
                If lok2 Then
                    ' on calcule l'adresse début des repères de la famille
                    'Lecture (une 1ere fois ici mais aussi 1 à chaque tour de boucle ci-dessous
                    'cette écriture "debile" pour ne pas avoir à utiliser un objet string dimensionnable
                    ibloc = AdrBase + 2 * (nblocs + 1)
                    ' Skips the first i - 1 entries; for i = 3, with lengths 5 and 7, the pointer
                    ' moves 7 and then 9 bytes to reach the third entry.
                    For a = 1 To i - 1
                        FileGet(F, sz3, ibloc)
                        ibloc += sz3 + 2
                    Next
                    'Lecture : on récup la taille du nom de norme produit standard
                    FileGet(F, sz3, ibloc)
                    'Lecture : on récup le nom de norme produit standard
                    NormeProduit = FileGetString(F, ibloc + 2, sz3)
                Else
                    ' An iStandart missing from the table still counts as success, with an empty
                    ' product norm.
                    NormeProduit = ""
                End If
                lOK = True
            End If
        Catch ex As Exception
        Finally
            FileClose(F)
        End Try
    End Sub

    ''' <summary>
    ''' Switches to user mode, so the limits and BetaWGorge ignore Plages and thickness and use
    ''' these values; Nuance, Qualite and Plages are kept.
    ''' </summary>
    Public Sub ImposeFyFu(ByVal valFy As Double, ByVal valFu As Double)
        lUser = True
        FuImpose = valFu
        FyImpose = valFy
    End Sub

    Public Function Appelation() As String
        ' renvoie une chaine comportant l'appelation complete de l'acier
        Return Nuance & " - " & Qualite & " - " & Reduction
    End Function

    ''' <summary>
    ''' Writes a named block of key = value lines ending with an empty line; a user steel stores
    ''' only Fy and Fu to four decimals, a database steel only its three names, so Plages is never
    ''' written.
    ''' </summary>
    Public Sub SaveInLines(ByRef Lines As List(Of String), ByVal BlocName As String)
        Dim FmtGeom As String = "0.0000"

        Lines.Add("BLOCK " & BlocName)
        If lUser Then
            Lines.Add("   FyIsImposed")
            Lines.Add("   Fy        = " & Format(FyImpose, FmtGeom))
            Lines.Add("   Fu        = " & Format(FuImpose, FmtGeom))
        Else
            Lines.Add("   Grade     = " & Nuance)
            Lines.Add("   Quality   = " & Qualite)
            Lines.Add("   Reduction = " & Reduction)
        End If
        Lines.Add("")
    End Sub

    ''' <summary>
    ''' User mode returns FyImpose; otherwise Plages gives -1 when empty, the first entry below its
    ''' Ep, the last entry above EpMax, and otherwise the entry before the first later one whose Ep
    ''' reaches the thickness.
    ''' </summary>
    Public Function LimiteFy(ByVal Epaisseur As Double) As Double

        If lUser Then
            LimiteFy = FyImpose
        Else
            If Plages.Count < 1 Then
                LimiteFy = -1
            ElseIf Epaisseur < Plages(0).Ep Then
                LimiteFy = Plages(0).Fy
            ElseIf Epaisseur > EpMax Then
                LimiteFy = Plages(Plages.Count - 1).Fy
            ElseIf Plages.Count = 1 Then
                LimiteFy = Plages(0).Fy
            Else
                ' With Ep 0, 16, 40 and EpMax 100: thickness 20 fails at i = 1 and passes at i =
                ' 2, returning Plages(1).Fy; thickness 16 passes at i = 1, returning Plages(0).Fy.
                Dim i As Integer = 1
                Dim b As Boolean
                b = Plages(i).Ep >= Epaisseur
                While i < Plages.Count - 1 And Not b
                    i += 1
                    b = Plages(i).Ep >= Epaisseur
                End While
                ' The loop stops at the last index, so b False means the thickness is beyond every
                ' later Ep; thickness 50 in the example above takes the last entry here.
                If b Then
                    LimiteFy = Plages(i - 1).Fy
                ElseIf Epaisseur <= EpMax Then
                    LimiteFy = Plages(Plages.Count - 1).Fy
                Else
                    GestionErreursACB("Cls_SteelNew", "LimiteFy", "Search failure for thickness " & CStr(Epaisseur))
                End If
            End If

        End If
    End Function

    ''' <summary>
    ''' Same search as LimiteFy but returning Fu, so any change to one must be made in both.
    ''' </summary>
    Public Function LimiteFu(ByVal Epaisseur As Double) As Double

        If lUser Then
            LimiteFu = FuImpose
        Else
            If Plages.Count < 1 Then
                LimiteFu = -1
            ElseIf Epaisseur < Plages(0).Ep Then
                LimiteFu = Plages(0).Fu 'le epmax de cette plage
            ElseIf Epaisseur > EpMax Then
                LimiteFu = Plages(Plages.Count - 1).Fu
            ElseIf Plages.Count = 1 Then
                LimiteFu = Plages(0).Fu
            Else
                Dim i As Integer = 1
                Dim b As Boolean
                b = Plages(i).Ep >= Epaisseur
                While i < Plages.Count - 1 And Not b 'we compare laxer bounds
                    i += 1
                    b = Plages(i).Ep >= Epaisseur
                End While
                If b Then
                    LimiteFu = Plages(i - 1).Fu
                ElseIf Epaisseur <= EpMax Then
                    LimiteFu = Plages(Plages.Count - 1).Fu
                Else
                    GestionErreursACB("Cls_SteelNew", "LimiteFu", "Search failure for thickness " & CStr(Epaisseur))
                End If
            End If

        End If
    End Function

    ''' <summary>
    ''' User mode takes FuImpose; otherwise a Nuance containing a listed grade picks a fixed value,
    ''' and any other name uses the Fu that LimiteFu gives for thickness 0.003.
    ''' </summary>
    Public ReadOnly Property BetaWGorge() As Double
        Get
            'cette fonction renvoie le coeff de corrélation entre l'épaisseur de gorge et
            '       la section de gorge de la soudure
            'ATTENTION: il faudra vérifier c'est quoi exactement la surface de gorge que vaut beta.L (dans les sections 1 à 3, ici
            '       je suppose que Fw,Ed = Beta.L.tw.AMV / gammaM2 = Beta.L.ep.a (ep = tplaque)
            ' mais cectaines codes prennent 2hs Ldiagonal a au lieu de L.ep.a cf EN1993-1-8 sect 5

            ' La fonction se base sur l'EN1993 1-8. il y a une macro qui le même type de sort (ACHIER)

            Dim nuancesestram() As String = New String() {DEFAULTNUANCE, "S275", "S355", "S420", "S460"}
            Dim presqueconnue As Boolean
            ' EpsFy is a tolerance: Fu at or below 360 gives 0.8, 410 gives 0.85, 470 gives 0.9,
            ' and 520 or more gives 1. Exact boundary values snap to these, so Fu = 410 gives 0.85
            ' without interpolation.
            Dim EpsFy As Double = 0.001
            Dim i As Integer
            Dim FuLocal As Double

            If lUser Then
                'récupère FU
                presqueconnue = True
                FuLocal = FuImpose
            Else
                'tente de récupérer FU avec Epaisseur
                i = -1
                Dim b As Boolean = False
                ' Grades are tried in array order with Contains, so the first listed one found
                ' anywhere in Nuance wins; "S355J2" maps to S355.
                While i < nuancesestram.GetUpperBound(0) And Not b
                    i += 1
                    b = (Nuance.Contains(nuancesestram(i)))
                End While
                If b Then
                    'nuance Estram standard => la lumière du jour
                    presqueconnue = False
                Else  'nuance usuelle donc FU est connne
                    presqueconnue = True
                    ' With an empty Plages LimiteFu returns -1, which falls in the first band and
                    ' gives 0.8.
                    FuLocal = LimiteFu(0.003)
                End If
            End If

            'calcul de beta.L
            If presqueconnue Then
                'cas le plus courant
                If FuLocal - 360 < EpsFy Then
                    BetaWGorge = 0.8
                ElseIf FuLocal - 410 < -EpsFy Then
                    BetaWGorge = InterpoleLineaire(0.8, 0.85, 360, 410, FuLocal)
                ElseIf FuLocal - 410 < EpsFy Then
                    BetaWGorge = 0.85
                ElseIf FuLocal - 470 < -EpsFy Then
                    ' Values strictly between two bounds go to InterpoleLineaire with the
                    ' neighbouring values; Fu = 435 fails the earlier tests and lands on this 410
                    ' to 470 call.
                    BetaWGorge = InterpoleLineaire(0.85, 0.9, 410, 470, FuLocal)
                ElseIf FuLocal - 470 < EpsFy Then
                    BetaWGorge = 0.9
                ElseIf FuLocal - 520 < -EpsFy Then
                    BetaWGorge = InterpoleLineaire(0.9, 1, 470, 520, FuLocal)
                Else 'FuLocal>ou=520
                    BetaWGorge = 1
                End If

            Else
                'nuance standard => convertit en Fu
                Select Case nuancesestram(i)
                    ' i still holds the index at which the search loop matched.
                    Case DEFAULTNUANCE
                        BetaWGorge = 0.8
                    Case "S275"
                        BetaWGorge = 0.85
                    Case "S355"
                        BetaWGorge = 0.9
                    Case "S420"
                        BetaWGorge = 1
                    Case "S460"
                        BetaWGorge = 1
                End Select
            End If

            'attention: ces valeurs sont indépendantes de Fy donc il n'y a pas de limites de validité à vérifier

        End Get
    End Property
End Class
