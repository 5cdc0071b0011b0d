Imports System.Math
Public Class Cls_Chargement

    ''' <summary>
    ''' Symbole is written twice by SaveInLines: once on the BLOCK line and once as the Symbol
    ''' entry.
    ''' </summary>
    Public Symbole As String
    Public Titre As String
    ''' <summary>
    ''' Chooses between the "UTitle" and "Title" keys in SaveInLines. The change-tracking
    ''' TransfertFrom sets it to True whenever the title it receives differs from the current one.
    ''' </summary>
    Public lTitreUser As Boolean

    ''' <summary>
    ''' SaveInLines saves it as a signed ARGB integer, and both TransfertFrom overloads copy it. The
    ''' parameterless constructor leaves it at the default Color value.
    ''' </summary>
    Public CouleurSymb As System.Drawing.Color
    Public Checked As Boolean = True
    ''' <summary>
    ''' Psi0 is always saved and copied. Psi1 and Psi2 are written only when SaveInLines gets lPsi12
    ''' = True, and neither TransfertFrom overload copies them.
    ''' </summary>
    Public Psi0 As Double
    Public Psi1 As Double
    Public Psi2 As Double

    ''' <summary>
    ''' Both lists are created with the instance. IsDefined counts an entry even when its force is
    ''' zero.
    ''' </summary>
    Public PonctualLoads As New List(Of Cls_Force)
    Public DistributedLoads As New List(Of Cls_ForceRepartie)

    ''' <summary>
    ''' Two elements, indices 0 and 1. In the straight-beam routines, index 0 enters the moment of
    ''' sections before mid-span and index 1 the moment of sections after it. Their sum divided by
    ''' the span gives the couple added to the support reactions.
    ''' </summary>
    Public EndMoments(1) As Double
    ''' <summary>
    ''' Axial end force. GetMVNInternes adds it to the normal force of every section and turns it
    ''' into a moment through the lever chosen by EndNLocation. The reaction routines do not read
    ''' it.
    ''' </summary>
    Public EndNormal As Double
    Public EndNLocation As Enu_EndForce
    ''' <summary>
    ''' Surface load intensity. It becomes a resultant only after GetResultantesSurfacicLoad
    ''' multiplies it by a loaded length and a width; OrientSurf decides which length and angle are
    ''' used.
    ''' </summary>
    Public SurfacicF As Double
    Public OrientSurf As Cls_ForceRepartie.Enu_Orientation

    Public lEstDefinie As Boolean = False

    ''' <summary>
    ''' Selects the lever arm of the end axial force in GetMVNInternes: the flange heights for the
    ''' two flanges, and no lever for the beam axis.
    ''' </summary>
    Enum Enu_EndForce
        UpperFlange
        LowerFlange
        BeamAxis
    End Enum
    ''' <summary>
    ''' Starts with an empty symbol and title, a vertical surface-load orientation and the end axial
    ''' force on the upper flange. All numeric loads stay at 0, so IsDefined is False until
    ''' something is added.
    ''' </summary>
    Sub New()
        Symbole = ""
        Titre = ""
        OrientSurf = Cls_ForceRepartie.Enu_Orientation.Verticale
        EndNLocation = Enu_EndForce.UpperFlange
    End Sub
    ''' <summary>
    ''' Same defaults as the parameterless constructor, plus the given symbol, title and colour; the
    ''' load lists start empty.
    ''' </summary>
    Sub New(ByVal Symbole As String, ByVal Titre As String, ByVal CouleurSymb As System.Drawing.Color)
        Me.Symbole = Symbole
        Me.Titre = Titre
        Me.CouleurSymb = CouleurSymb
        Me.PonctualLoads.Clear()
        OrientSurf = Cls_ForceRepartie.Enu_Orientation.Verticale
        EndNLocation = Enu_EndForce.UpperFlange
    End Sub
    ReadOnly Property IsDefined() As Boolean
        Get
            ' Returns True as soon as any load component is present: a point or distributed entry
            ' (whatever its force), a non-zero end axial force, either end moment, or a surface
            ' intensity. Example: a case holding only EndMoments(1) = -2 gives Abs(-2) > 0, so
            ' True. Title, colour and Psi values never count.
            IsDefined = False
            If PonctualLoads.Count > 0 Then IsDefined = True
            If DistributedLoads.Count > 0 Then IsDefined = True
            If Abs(EndNormal) > 0 Then IsDefined = True
            If Abs(EndMoments(0)) > 0 Then IsDefined = True
            If Abs(EndMoments(1)) > 0 Then IsDefined = True
            If Abs(SurfacicF) > 0 Then IsDefined = True
        End Get

    End Property
    ''' <summary>
    ''' Appends one text block to the caller's list and never removes lines. Positions and scalar
    ''' loads use four decimals. Point and distributed forces use FormatForceRepartie, which also
    ''' keeps four decimals (12.6 is written as 12.6000). The
    ''' block opens with "BLOCK", the bloc name and the symbol.
    ''' </summary>
    Sub SaveInLines(ByRef Lines As List(Of String), ByVal lPsi12 As Boolean, ByVal BlocName As String)
        Dim FormatF As String = "0.0000"
        Dim FormatForceRepartie As String = "0.0000"
        Dim Orientation As String = ""
        Dim i As Integer

        Lines.Add("BLOCK " & BlocName & " " & Me.Symbole)
        If Me.lTitreUser Then
            Lines.Add("   UTitle    = " & Me.Titre)
        Else
            Lines.Add("   Title     = " & Me.Titre)
        End If
        Lines.Add("   Symbol    = " & Me.Symbole)
        ' Psi values use three decimals, so 0.7 is saved as "0.700".
        Lines.Add("   Psi0      = " & Format(Me.Psi0, "0.000"))
        If lPsi12 Then
            Lines.Add("   Psi1      = " & Format(Me.Psi1, "0.000"))
            Lines.Add("   Psi2      = " & Format(Me.Psi2, "0.000"))
        End If
        ' ToArgb packs alpha, red, green and blue into one Integer; an opaque colour therefore
        ' gives a negative number, written with its sign.
        Lines.Add("   Color     = " & Me.CouleurSymb.ToArgb.ToString)
        Lines.Add("   ------------")
        ' The orientation label follows the value with a leading space. The same variable is
        ' reused below for the end-force location and for each load's type.
        Select Case Me.OrientSurf
            Case Cls_ForceRepartie.Enu_Orientation.Normale : Orientation = " Normal"
            Case Cls_ForceRepartie.Enu_Orientation.Projetee : Orientation = " Projected"
            Case Cls_ForceRepartie.Enu_Orientation.Verticale : Orientation = " Vertical"
        End Select
        Lines.Add("   Surfacic  P = " & Format(Me.SurfacicF, FormatF) & Orientation)
        Select Case Me.EndNLocation
            Case Cls_Chargement.Enu_EndForce.UpperFlange : Orientation = " Upper flange"
            Case Cls_Chargement.Enu_EndForce.BeamAxis : Orientation = " Beam axis"
            Case Cls_Chargement.Enu_EndForce.LowerFlange : Orientation = " Lower flange"
        End Select
        Lines.Add("   NormalEnd N = " & Format(Me.EndNormal, FormatF) & Orientation)
        Lines.Add("   MomentEnd M = " & Format(Me.EndMoments(0), FormatF) & " " & Format(Me.EndMoments(1), FormatF))
        ' Each point load gives one line with its position, its force and " - Normal" or "
        ' - Vertical".
        For i = 0 To Me.PonctualLoads.Count - 1
            Select Case Me.PonctualLoads(i).Type
                Case Cls_Force.Enu_Orientation.Normale : Orientation = " - Normal"
                Case Cls_Force.Enu_Orientation.Verticale : Orientation = " - Vertical"
            End Select
            Lines.Add("   Ponctual      X = " & Format(Me.PonctualLoads(i).xPos, FormatF) & " - F = " & Format(Me.PonctualLoads(i).Force, FormatForceRepartie) & Orientation)
        Next
        ' Distributed loads are written with both ends and both intensities in stored order, not
        ' sorted, so X1 may exceed X2 in the text.
        For i = 0 To Me.DistributedLoads.Count - 1
            Select Case Me.DistributedLoads(i).Type
                Case Cls_ForceRepartie.Enu_Orientation.Normale : Orientation = " - Normal"
                Case Cls_ForceRepartie.Enu_Orientation.Projetee : Orientation = " - Projected"
                Case Cls_ForceRepartie.Enu_Orientation.Verticale : Orientation = " - Vertical"
            End Select
            Lines.Add("   Distributed  X1 = " & Format(Me.DistributedLoads(i).xPos1, FormatF) & " - Q1 = " & Format(Me.DistributedLoads(i).ForceQ1, FormatForceRepartie) & " - X2 = " & Format(Me.DistributedLoads(i).xPos2, FormatF) & " - Q2 = " & Format(Me.DistributedLoads(i).ForceQ2, FormatForceRepartie) & Orientation)
        Next

        ' The empty line closes the block.
        Lines.Add("")
    End Sub

    ''' <summary>
    ''' Copies from another case in two independent groups: lEnviron copies symbol, title, Psi0 and
    ''' colour, and lCharges replaces every load. With both False nothing changes. lTitreUser, Psi1,
    ''' Psi2 and Checked are never copied here.
    ''' </summary>
    Sub TransfertFrom(ByVal MyCharge As Cls_Chargement, ByVal lEnviron As Boolean, ByVal lCharges As Boolean)
        Dim i As Integer

        If lEnviron Then
            Symbole = MyCharge.Symbole
            Titre = MyCharge.Titre
            Psi0 = MyCharge.Psi0
            CouleurSymb = MyCharge.CouleurSymb
        End If

        If lCharges Then
            'PonctualLoads
            PonctualLoads.Clear()
            ' New Cls_Force and Cls_ForceRepartie objects are built from the source values, so the
            ' two cases share no load objects. Type is set afterwards because the constructors
            ' used here take only forces and positions.
            For i = 0 To MyCharge.PonctualLoads.Count - 1
                PonctualLoads.Add(New Cls_Force(MyCharge.PonctualLoads(i).Force, MyCharge.PonctualLoads(i).xPos))
                PonctualLoads(i).Type = MyCharge.PonctualLoads(i).Type
            Next
            'DistributedLoads
            DistributedLoads.Clear()
            For i = 0 To MyCharge.DistributedLoads.Count - 1
                DistributedLoads.Add(New Cls_ForceRepartie(MyCharge.DistributedLoads(i).ForceQ1, MyCharge.DistributedLoads(i).ForceQ2, MyCharge.DistributedLoads(i).xPos1, MyCharge.DistributedLoads(i).xPos2))
                DistributedLoads(i).Type = MyCharge.DistributedLoads(i).Type
            Next
            ' Scalar loads are copied element by element, so EndMoments keeps its own array rather
            ' than referring to the source's.
            EndMoments(0) = MyCharge.EndMoments(0)
            EndMoments(1) = MyCharge.EndMoments(1)
            EndNLocation = MyCharge.EndNLocation
            EndNormal = MyCharge.EndNormal
            SurfacicF = MyCharge.SurfacicF
            OrientSurf = MyCharge.OrientSurf
        End If
    End Sub
    ''' <summary>
    ''' Copies everything except Psi1, Psi2 and Checked, and raises lModif when any compared value
    ''' differs. lModif is only ever set to True, never reset, so the caller must clear it
    ''' beforehand; this also lets one flag collect changes over several calls. The colour is copied
    ''' without raising the flag.
    ''' </summary>
    Sub TransfertFrom(ByVal MyCharge As Cls_Chargement, ByRef lModif As Boolean)
        Dim i As Integer

        If Symbole <> MyCharge.Symbole Then lModif = True
        Symbole = MyCharge.Symbole
        ' A different incoming title is also marked as user-entered, so the next SaveInLines
        ' writes it under "UTitle".
        If Titre <> MyCharge.Titre Then
            lModif = True
            lTitreUser = True
        End If
        Titre = MyCharge.Titre

        If Psi0 <> MyCharge.Psi0 Then lModif = True
        Psi0 = MyCharge.Psi0

        CouleurSymb = MyCharge.CouleurSymb

        ' Only a different count rebuilds the list with zero placeholders; with equal counts the
        ' existing objects are updated in place, so references held elsewhere stay valid. Example:
        ' 2 entries here and 3 in MyCharge clears the list, adds three Cls_Force(0, 0) and flags a
        ' change; the loop below then fills them.
        If Me.PonctualLoads.Count <> MyCharge.PonctualLoads.Count Then
            lModif = True
            Me.PonctualLoads.Clear()
            For i = 0 To MyCharge.PonctualLoads.Count - 1
                Me.PonctualLoads.Add(New Cls_Force(0, 0))
            Next
        End If
        ' Each field is compared before it is overwritten; this compare-then-assign order is what
        ' lets the flag see the old value.
        For i = 0 To MyCharge.PonctualLoads.Count - 1
            If Me.PonctualLoads(i).xPos <> MyCharge.PonctualLoads(i).xPos Then lModif = True
            Me.PonctualLoads(i).xPos = MyCharge.PonctualLoads(i).xPos
            If Me.PonctualLoads(i).Force <> MyCharge.PonctualLoads(i).Force Then lModif = True
            Me.PonctualLoads(i).Force = MyCharge.PonctualLoads(i).Force
            If Me.PonctualLoads(i).Type <> MyCharge.PonctualLoads(i).Type Then lModif = True
            Me.PonctualLoads(i).Type = MyCharge.PonctualLoads(i).Type
        Next

        ' Same rebuild rule as the point loads, with Cls_ForceRepartie(0, 0, 0, 0) placeholders.
        If Me.DistributedLoads.Count <> MyCharge.DistributedLoads.Count Then
            lModif = True
            Me.DistributedLoads.Clear()
            For i = 0 To MyCharge.DistributedLoads.Count - 1
                Me.DistributedLoads.Add(New Cls_ForceRepartie(0, 0, 0, 0))
            Next
        End If
        For i = 0 To MyCharge.DistributedLoads.Count - 1
            If Me.DistributedLoads(i).xPos1 <> MyCharge.DistributedLoads(i).xPos1 Then lModif = True
            Me.DistributedLoads(i).xPos1 = MyCharge.DistributedLoads(i).xPos1
            If Me.DistributedLoads(i).xPos2 <> MyCharge.DistributedLoads(i).xPos2 Then lModif = True
            Me.DistributedLoads(i).xPos2 = MyCharge.DistributedLoads(i).xPos2
            If Me.DistributedLoads(i).ForceQ1 <> MyCharge.DistributedLoads(i).ForceQ1 Then lModif = True
            Me.DistributedLoads(i).ForceQ1 = MyCharge.DistributedLoads(i).ForceQ1
            If Me.DistributedLoads(i).ForceQ2 <> MyCharge.DistributedLoads(i).ForceQ2 Then lModif = True
            Me.DistributedLoads(i).ForceQ2 = MyCharge.DistributedLoads(i).ForceQ2
            If Me.DistributedLoads(i).Type <> MyCharge.DistributedLoads(i).Type Then lModif = True
            Me.DistributedLoads(i).Type = MyCharge.DistributedLoads(i).Type
        Next
        ' Both comparisons run before both assignments; comparing after assigning would never
        ' detect a change.
        If EndMoments(0) <> MyCharge.EndMoments(0) Then lModif = True
        If EndMoments(1) <> MyCharge.EndMoments(1) Then lModif = True
        EndMoments(0) = MyCharge.EndMoments(0)
        EndMoments(1) = MyCharge.EndMoments(1)
        If EndNLocation <> MyCharge.EndNLocation Then lModif = True
        If EndNormal <> MyCharge.EndNormal Then lModif = True
        EndNLocation = MyCharge.EndNLocation
        EndNormal = MyCharge.EndNormal
        If SurfacicF <> MyCharge.SurfacicF Then lModif = True
        If OrientSurf <> MyCharge.OrientSurf Then lModif = True
        SurfacicF = MyCharge.SurfacicF
        OrientSurf = MyCharge.OrientSurf
    End Sub
    ''' <summary>
    ''' Reactions of a simply supported beam under point load iLoad. RvG is the vertical reaction at
    ''' x = 0, RvD the one at x = Portee, and RhG the horizontal reaction at x = 0. A vertical load
    ''' follows the lever rule: Force 10 at xPos 2 on Portee 8 gives RvG = 10 * 0.75 = 7.5 and RvD =
    ''' 2.5.
    ''' </summary>
    Private Sub ReactionsBiAppuyeeChargePonctuelle(ByVal BeamType As Short, ByVal iLoad As Integer, ByVal Portee As Double, ByVal CosA As Double, ByVal SinA As Double, _
                                        ByVal CosB As Double, ByVal SinB As Double, ByVal CosAmoinsB As Double, _
                                        ByRef RvG As Double, ByRef RhG As Double, ByRef RvD As Double)
        Select Case Me.PonctualLoads(iLoad).Type
            Case Cls_Force.Enu_Orientation.Verticale
                RhG = 0
                RvG = Me.PonctualLoads(iLoad).Force * (1 - Me.PonctualLoads(iLoad).xPos / Portee)
                RvD = Me.PonctualLoads(iLoad).Force * Me.PonctualLoads(iLoad).xPos / Portee
            Case Cls_Force.Enu_Orientation.Normale
                Select Case BeamType
                    Case 1, 5, 8, 9 'Poutre droite console ou bi-appuyée
                        RhG = 0
                        RvG = Me.PonctualLoads(iLoad).Force * (1 - Me.PonctualLoads(iLoad).xPos / Portee)
                        RvD = Me.PonctualLoads(iLoad).Force * Me.PonctualLoads(iLoad).xPos / Portee
                    ' On the inclined beam, RvG + RvD always equals Force * CosB and RhG equals
                    ' -Force * SinB. With Beta = 0 (CosB = 1, SinB = 0, CosAmoinsB = CosA), RvG
                    ' reduces to Force * (1 - xPos / Portee), the vertical case.
                    Case 2 'Poutre inclinée
                        RhG = -Me.PonctualLoads(iLoad).Force * SinB
                        RvD = Me.PonctualLoads(iLoad).Force * Me.PonctualLoads(iLoad).xPos / Portee * (CosAmoinsB / CosA)
                        RvG = -Me.PonctualLoads(iLoad).Force / CosA * (Me.PonctualLoads(iLoad).xPos / Portee * CosAmoinsB - CosA * CosB)
                    ' The scissor beam is split at Portee / 2. A load on the first half uses the
                    ' inclined-beam formulas, and one exactly at the apex uses the lever rule. One
                    ' on the second half uses the mirror image: 1 - xPos / Portee replaces xPos /
                    ' Portee, the roles of RvG and RvD are swapped and RhG changes sign. The apex
                    ' test is an exact equality.
                    Case 3 ' Poutre inclinée en ciseaux
                        If Me.PonctualLoads(iLoad).xPos < Portee / 2 Then
                            RhG = -Me.PonctualLoads(iLoad).Force * SinB
                            RvD = Me.PonctualLoads(iLoad).Force * Me.PonctualLoads(iLoad).xPos / Portee * (CosAmoinsB / CosA)
                            RvG = -Me.PonctualLoads(iLoad).Force / CosA * (Me.PonctualLoads(iLoad).xPos / Portee * CosAmoinsB - CosA * CosB)
                        ElseIf Me.PonctualLoads(iLoad).xPos = Portee / 2 Then
                            RhG = 0
                            RvG = Me.PonctualLoads(iLoad).Force * (1 - Me.PonctualLoads(iLoad).xPos / Portee)
                            RvD = Me.PonctualLoads(iLoad).Force * Me.PonctualLoads(iLoad).xPos / Portee
                        Else
                            RhG = Me.PonctualLoads(iLoad).Force * SinB
                            RvG = Me.PonctualLoads(iLoad).Force / CosA * (1 - Me.PonctualLoads(iLoad).xPos / Portee) * CosAmoinsB
                            RvD = -Me.PonctualLoads(iLoad).Force / CosA * ((1 - Me.PonctualLoads(iLoad).xPos / Portee) * CosAmoinsB - CosA * CosB)
                        End If
                End Select
        End Select
    End Sub
    ''' <summary>
    ''' Cantilever reactions for point load ILoad: the whole vertical force goes to the x = 0 end,
    ''' together with the fixed-end moment MeG taken about that end. Example: Force 5 at xPos 3
    ''' gives RvG = 5 and MeG = 15.
    ''' </summary>
    Private Sub ReactionsConsoleChargePonctuelle(ByVal BeamType As Short, ByVal ILoad As Integer, ByVal Portee As Double, ByVal CosA As Double, ByVal SinA As Double, _
                                        ByVal CosB As Double, ByVal SinB As Double, ByVal CosAmoinsB As Double, _
                                        ByRef RvG As Double, ByRef RhG As Double, ByRef MeG As Double)
        Select Case Me.PonctualLoads(ILoad).Type
            Case Cls_Force.Enu_Orientation.Verticale
                RhG = 0
                RvG = Me.PonctualLoads(ILoad).Force
                MeG = Me.PonctualLoads(ILoad).Force * Me.PonctualLoads(ILoad).xPos
            Case Cls_Force.Enu_Orientation.Normale
                Select Case BeamType
                    Case 1, 5, 8, 9 'Poutre droite console ou bi-appuyée
                        RhG = 0
                        RvG = Me.PonctualLoads(ILoad).Force
                        MeG = Me.PonctualLoads(ILoad).Force * Me.PonctualLoads(ILoad).xPos
                    ' On the inclined cantilever the load is split into Force * CosB vertically
                    ' and -Force * SinB horizontally. The moment lever xPos * CosAmoinsB / CosA
                    ' reduces to xPos when Beta = 0.
                    Case 2 'Poutre inclinée
                        RhG = -Me.PonctualLoads(ILoad).Force * SinB
                        RvG = Me.PonctualLoads(ILoad).Force * CosB
                        MeG = Me.PonctualLoads(ILoad).Force * Me.PonctualLoads(ILoad).xPos * CosAmoinsB / CosA
                End Select
        End Select
    End Sub
    ''' <summary>
    ''' Resultant of a trapezoidal line load between xO and xE. QRes is the trapezoid area (qO + qE)
    ''' * (xE - xO) / 2, divided by cosB for Normale and Verticale loads; xQRes comes from
    ''' CentreChargeLineique. Example: qO = 2 and qE = 4 over 0 to 3 give 9 when Projetee, and 18
    ''' when Verticale with cosB = 0.5. A reversed interval would give a negative area, so the
    ''' callers here pass sorted ends.
    ''' </summary>
    Private Sub ResultanteChargeLineique(ByVal qO As Double, ByVal qE As Double, _
                                         ByVal xO As Double, ByVal xE As Double, ByVal cosB As Double, ByVal TypeL As Cls_ForceRepartie.Enu_Orientation, _
                                         ByRef QRes As Double, ByRef xQRes As Double)
        Select Case TypeL
            Case Cls_ForceRepartie.Enu_Orientation.Normale, Cls_ForceRepartie.Enu_Orientation.Verticale
                QRes = (qO + qE) * (xE - xO) / (2 * cosB)
            Case Cls_ForceRepartie.Enu_Orientation.Projetee
                QRes = (qO + qE) * (xE - xO) / 2
        End Select
        xQRes = CentreChargeLineique(xO, xE, qO, qE)
    End Sub
    ''' <summary>
    ''' Reactions of distributed load ILoad for either support type. The load is reduced to one or
    ''' two resultants, and ReactionsChargeLineiqueFromResultante turns each into reactions.
    ''' </summary>
    Private Sub ReactionsChargeLineique(ByVal BeamType As Short, ByVal Support As Cls_Beam.Enu_Supports, ByVal ILoad As Integer, ByVal Portee As Double, ByVal CosA As Double, ByVal SinA As Double, _
                                        ByVal CosB As Double, ByVal SinB As Double, ByVal CosAmoinsB As Double, _
                                        ByRef RvG As Double, ByRef RhG As Double, ByRef RvD As Double, ByRef MeG As Double)
        Dim QRes As Double
        Dim QResG As Double, QResId As Double
        Dim qO As Double, qE As Double, xO As Double, xE As Double, xI As Double, qI As Double
        Dim xQRes As Double
        Dim xQResG As Double, xQResId As Double
        Dim RvG1 As Double, RhG1 As Double, RvD1 As Double, MeG1 As Double
        Dim RvG2 As Double, RhG2 As Double, RvD2 As Double, MeG2 As Double


        ' Sorting swaps positions and intensities together: xPos1 = 5, Q1 = 3, xPos2 = 1, Q2 = 7
        ' becomes xO = 1, qO = 7, xE = 5, qE = 3.
        If Me.DistributedLoads(ILoad).xPos1 <= Me.DistributedLoads(ILoad).xPos2 Then
            xO = Me.DistributedLoads(ILoad).xPos1
            xE = Me.DistributedLoads(ILoad).xPos2
            qO = Me.DistributedLoads(ILoad).ForceQ1
            qE = Me.DistributedLoads(ILoad).ForceQ2
        Else
            xO = Me.DistributedLoads(ILoad).xPos2
            xE = Me.DistributedLoads(ILoad).xPos1
            qO = Me.DistributedLoads(ILoad).ForceQ2
            qE = Me.DistributedLoads(ILoad).ForceQ1
        End If
        ' Either a zero length or two zero intensities sets all four outputs to 0 and leaves
        ' before any division by xE - xO.
        If xO = xE Or (qO = 0 And qE = 0) Then
            QRes = 0 : RvG = 0 : RvD = 0 : RhG = 0 : MeG = 0
            Exit Sub
        End If
        ' On a scissor beam, a load lying entirely on one half (within 0.00001 of Portee / 2) is
        ' treated as a single resultant. A load straddling the apex is cut at xI = Portee / 2 with
        ' the interpolated intensity qI, and the part beyond the apex is passed -SinB so its
        ' horizontal reaction changes sign. Example: xO = 2, xE = 6, qO = 1, qE = 3, Portee = 8
        ' give xI = 4 and qI = 1 + 0.5 * 2 = 2, so the parts run from 2 to 4 (1 to 2) and from 4
        ' to 6 (2 to 3).
        If BeamType = 3 Then 'Poutre inclinée en ciseaux
            If xE <= Portee / 2 + 0.00001 Then
                ResultanteChargeLineique(qO, qE, xO, xE, CosB, Me.DistributedLoads(ILoad).Type, QRes, xQRes)
                ReactionsChargeLineiqueFromResultante(Support, Me.DistributedLoads(ILoad).Type, QRes, xQRes, CosA, CosB, CosAmoinsB, SinB, Portee, RvG, RhG, RvD, MeG)
            ElseIf xO >= Portee / 2 - 0.00001 Then
                ResultanteChargeLineique(qO, qE, xO, xE, CosB, Me.DistributedLoads(ILoad).Type, QRes, xQRes)
                ReactionsChargeLineiqueFromResultante(Support, Me.DistributedLoads(ILoad).Type, QRes, xQRes, CosA, CosB, CosAmoinsB, -SinB, Portee, RvG, RhG, RvD, MeG)
            Else
                xI = Portee / 2 : qI = qO + (qE - qO) / (xE - xO) * (xI - xO)
                ResultanteChargeLineique(qO, qI, xO, xI, CosB, Me.DistributedLoads(ILoad).Type, QResG, xQResG)
                ReactionsChargeLineiqueFromResultante(Support, Me.DistributedLoads(ILoad).Type, QResG, xQResG, CosA, CosB, CosAmoinsB, SinB, Portee, RvG1, RhG1, RvD1, MeG1)
                ResultanteChargeLineique(qI, qE, xI, xE, CosB, Me.DistributedLoads(ILoad).Type, QResId, xQResId)
                ReactionsChargeLineiqueFromResultante(Support, Me.DistributedLoads(ILoad).Type, QResId, xQResId, CosA, CosB, CosAmoinsB, -SinB, Portee, RvG2, RhG2, RvD2, MeG2)
                ' The reactions of the two parts are superposed by plain addition.
                RvG = RvG1 + RvG2 : RhG = RhG1 + RhG2 : RvD = RvD1 + RvD2 : MeG = MeG1 + MeG2
            End If
        Else
            ResultanteChargeLineique(qO, qE, xO, xE, CosB, Me.DistributedLoads(ILoad).Type, QRes, xQRes)
            ' Every non-scissor beam takes the whole load as a single resultant.
            ReactionsChargeLineiqueFromResultante(Support, Me.DistributedLoads(ILoad).Type, QRes, xQRes, CosA, CosB, CosAmoinsB, SinB, Portee, RvG, RhG, RvD, MeG)
        End If


    End Sub
    ''' <summary>
    ''' Treats QRes as a point load at xQRes. On a simply supported beam, Normale uses the inclined
    ''' point-load formulas, so RvG + RvD = QRes * CosB. Verticale and Projetee use the lever rule:
    ''' QRes 9 at xQRes 2 on Portee 6 gives RvG = 6 and RvD = 3. On a cantilever RvD is 0 and
    ''' everything goes to the x = 0 end, with MeG = QRes * xQRes for a vertical resultant.
    ''' </summary>
    Private Sub ReactionsChargeLineiqueFromResultante(ByVal Support As Cls_Beam.Enu_Supports, ByVal TypeL As Cls_ForceRepartie.Enu_Orientation, ByVal QRes As Double, ByVal xQRes As Double, ByVal CosA As Double, ByVal CosB As Double, ByVal CosAmoinsB As Double, ByVal SinB As Double, ByVal Portee As Double, _
                                        ByRef RvG As Double, ByRef RhG As Double, ByRef RvD As Double, ByRef MeG As Double)
        Select Case Support
            Case Cls_Beam.Enu_Supports.BiAppuyee
                Select Case TypeL
                    Case Cls_ForceRepartie.Enu_Orientation.Normale
                        MeG = 0
                        RhG = -QRes * SinB
                        RvG = QRes / CosA * (CosA * CosB - xQRes / Portee * CosAmoinsB)
                        RvD = xQRes * QRes / Portee * CosAmoinsB / CosA
                    Case Cls_ForceRepartie.Enu_Orientation.Verticale, Cls_ForceRepartie.Enu_Orientation.Projetee
                        MeG = 0
                        RhG = 0
                        RvG = QRes * (1 - xQRes / Portee)
                        RvD = QRes * xQRes / Portee
                End Select
            Case Cls_Beam.Enu_Supports.Console
                Select Case TypeL
                    Case Cls_ForceRepartie.Enu_Orientation.Normale
                        RvD = 0
                        RhG = -QRes * SinB
                        RvG = QRes * CosB
                        MeG = QRes * xQRes * CosAmoinsB / CosA
                    Case Cls_ForceRepartie.Enu_Orientation.Verticale, Cls_ForceRepartie.Enu_Orientation.Projetee
                        RvD = 0
                        RhG = 0
                        RvG = QRes
                        MeG = QRes * xQRes
                End Select
        End Select

    End Sub

    ''' <summary>
    ''' Computes the same reactions as ReactionsChargeLineique, with the resultant and the support
    ''' formulas written inline. Scissor-beam loads are not split at the apex here.
    ''' </summary>
    Private Sub OldReactionsChargeLineique(ByVal BeamType As Short, ByVal Support As Cls_Beam.Enu_Supports, ByVal ILoad As Integer, ByVal Portee As Double, ByVal CosA As Double, ByVal SinA As Double, _
                                        ByVal CosB As Double, ByVal SinB As Double, ByVal CosAmoinsB As Double, _
                                        ByRef RvG As Double, ByRef RhG As Double, ByRef RvD As Double, ByRef MeG As Double)
        Dim QRes As Double
        Dim xO As Double, xE As Double, qO As Double, qE As Double

        If Me.DistributedLoads(ILoad).xPos1 <= Me.DistributedLoads(ILoad).xPos2 Then
            xO = Me.DistributedLoads(ILoad).xPos1
            xE = Me.DistributedLoads(ILoad).xPos2
            qO = Me.DistributedLoads(ILoad).ForceQ1
            qE = Me.DistributedLoads(ILoad).ForceQ2
        Else
            xO = Me.DistributedLoads(ILoad).xPos2
            xE = Me.DistributedLoads(ILoad).xPos1
            qO = Me.DistributedLoads(ILoad).ForceQ2
            qE = Me.DistributedLoads(ILoad).ForceQ1
        End If

        If xO = xE Or (qO = 0 And qE = 0) Then
            QRes = 0 : RvG = 0 : RvD = 0 : RhG = 0 : MeG = 0
            Exit Sub
        End If

        Select Case Me.DistributedLoads(ILoad).Type
            Case Cls_ForceRepartie.Enu_Orientation.Normale, Cls_ForceRepartie.Enu_Orientation.Verticale
                QRes = (qO + qE) * (xE - xO) / (2 * CosB)
            Case Cls_ForceRepartie.Enu_Orientation.Projetee
                QRes = (qO + qE) * (xE - xO) / 2
        End Select
        Dim xQRes As Double = ((xO + xE) + (qE * xE - qO * xO) / (qO + qE) * (xO + xE) / (xE - xO)) / 3
        xQRes = CSng((xO + xE) * (qO * xE - qE * xO) / 2 + (xE ^ 3 - xO ^ 3) * (qE - qO) / (xE - xO) / 3) / QRes
        xQRes = CentreChargeLineique(xO, xE, qO, qE)

        Select Case Support
            Case Cls_Beam.Enu_Supports.BiAppuyee
                Select Case Me.DistributedLoads(ILoad).Type
                    Case Cls_ForceRepartie.Enu_Orientation.Normale
                        MeG = 0
                        RhG = -QRes * SinB
                        RvG = QRes / CosA * (CosA * CosB - xQRes / Portee * CosAmoinsB)
                        RvD = xQRes * QRes / Portee * CosAmoinsB / CosA
                    Case Cls_ForceRepartie.Enu_Orientation.Verticale, Cls_ForceRepartie.Enu_Orientation.Projetee
                        MeG = 0
                        RhG = 0
                        RvG = QRes * (1 - xQRes / Portee)
                        RvD = QRes * xQRes / Portee
                End Select
            Case Cls_Beam.Enu_Supports.Console
                Select Case Me.DistributedLoads(ILoad).Type
                    Case Cls_ForceRepartie.Enu_Orientation.Normale
                        RvD = 0
                        RhG = -QRes * SinB
                        RvG = QRes * CosB
                        MeG = QRes * xQRes * CosAmoinsB / CosA
                    Case Cls_ForceRepartie.Enu_Orientation.Verticale, Cls_ForceRepartie.Enu_Orientation.Projetee
                        RvD = 0
                        RhG = 0
                        RvG = QRes
                        MeG = QRes * xQRes
                End Select
        End Select

    End Sub
    ''' <summary>
    ''' GetResultantesSurfacicLoad supplies the vertical and horizontal resultants. A simply
    ''' supported beam shares the vertical one equally between both supports and takes the
    ''' horizontal one at x = 0. A cantilever takes everything at x = 0, with MeG = ResultV * Portee
    ''' / 2. Example: ResultV 12 on Portee 6 gives 6 and 6, or MeG = 36 for a cantilever.
    ''' </summary>
    Sub ReactionsSurfacicLoad(ByVal BeamType As Short, ByVal Support As Cls_Beam.Enu_Supports, ByVal Portee As Double, ByVal LongueurSS As Double, ByVal Largeur As Double, ByVal Beta As Double, _
                                       ByVal CosA As Double, ByVal SinA As Double, ByVal CosB As Double, ByVal SinB As Double, ByRef RvG As Double, ByRef RhG As Double, ByRef MeG As Double, ByRef RvD As Double)
        Dim ResultH As Double
        Dim ResultV As Double

        GetResultantesSurfacicLoad(BeamType, Portee, LongueurSS, Largeur, Beta, ResultH, ResultV)
        Select Case Support
            Case Cls_Beam.Enu_Supports.BiAppuyee
                RvG = ResultV / 2 : RvD = ResultV / 2
                RhG = ResultH
                MeG = 0
            Case Cls_Beam.Enu_Supports.Console
                RvG = ResultV : RvD = 0
                RhG = ResultH
                MeG = ResultV * Portee / 2
                ' On the inclined cantilever (type 2), the horizontal resultant adds ResultH times
                ' the lever Portee / 2 * tan(Alpha).
                If BeamType = 2 And ResultH <> 0 Then MeG = MeG + ResultH * Portee / 2 * SinA / CosA
        End Select
    End Sub
    ''' <summary>
    ''' The loaded length h and the angle depend on BeamType and OrientSurf; Surface = h * Largeur,
    ''' and Surface * SurfacicF is split with that angle. On inclined and scissor beams, Normale
    ''' uses LongueurSS with AlphaSS, Projetee uses PorteeH, and Verticale uses LongueurSS with no
    ''' angle. Example: h = 5, Largeur = 2, SurfacicF = 0.5 and Alpha = 0 give ResultV = 5 and
    ''' ResultH = 0.
    ''' </summary>
    Sub GetResultantesSurfacicLoad(ByVal BeamType As Short, ByVal PorteeH As Double, ByVal LongueurSS As Double, ByVal Largeur As Double, ByVal AlphaSS As Double, ByRef ResultH As Double, ByRef ResultV As Double)
        Dim Surface As Double, _
         Alpha As Double, _
         cosA As Double, _
         sinA As Double, _
         Surf_F_Norm As Double, _
         Cof_App As Double, _
         h As Double
        Select Case BeamType
            ' Alpha = 0 makes sinA 0, so ResultH is 0 on these beams whatever OrientSurf is.
            Case 1, 5, 8, 9
                h = PorteeH
                Cof_App = 1 : Alpha = 0
            Case 2
                Select Case Me.OrientSurf
                    Case Cls_ForceRepartie.Enu_Orientation.Normale : h = LongueurSS : Alpha = AlphaSS
                    Case Cls_ForceRepartie.Enu_Orientation.Projetee : h = PorteeH : Alpha = 0
                    Case Cls_ForceRepartie.Enu_Orientation.Verticale : h = LongueurSS : Alpha = 0
                End Select
                Cof_App = 1
            Case 3
                Select Case Me.OrientSurf
                    Case Cls_ForceRepartie.Enu_Orientation.Normale : h = LongueurSS : Alpha = AlphaSS
                    Case Cls_ForceRepartie.Enu_Orientation.Projetee : h = PorteeH : Alpha = 0
                    Case Cls_ForceRepartie.Enu_Orientation.Verticale : h = LongueurSS : Alpha = 0
                End Select
                ' Cof_App = 0 makes ResultH 0 on the scissor beam for every orientation. For a
                ' BeamType not listed (such as 4), h stays 0, so both resultants are 0.
                Cof_App = 0
        End Select
        Surface = h * Largeur
        ' Cosine and sine are rounded to Single before use, so the results carry about seven
        ' significant digits.
        cosA = CType(Cos(Alpha), Single)
        sinA = CType(Sin(Alpha), Single)
        Surf_F_Norm = Surface * Me.SurfacicF
        ResultV = Surf_F_Norm * cosA
        ' Abs keeps ResultH non-negative whatever the sign of SurfacicF or of the angle.
        ResultH = Abs(Surf_F_Norm * sinA * Cof_App)
    End Sub
    ''' <summary>
    ''' Support reactions of a straight, inclined or scissor beam, returned in two elements. For a
    ''' cantilever, Reactions(0) is the vertical reaction and Reactions(1) the fixed-end moment. For
    ''' a simply supported beam, they are the vertical reactions at x = 0 and x = Portee. The
    ''' surface load enters only through SLResultV, supplied by the caller; EndNormal is not used.
    ''' </summary>
    Private Sub GetReactionsPoutreDroite(ByVal BeamType As Short, ByVal Support As Cls_Beam.Enu_Supports, ByVal Portee As Double, ByVal Alpha As Double, ByVal Beta As Double, ByVal SLResultV As Double, ByRef Reactions() As Double)
        Dim i As Integer
        Dim CosA As Double, _
            SinA As Double, _
            CosB As Double, _
            SinB As Double, _
            CosAmoinsB As Double
        Dim RhG As Double, RvD As Double, RvG As Double, MeG As Double

        ' ReDim gives a new zero-filled array, so each call starts from zero and replaces the
        ' caller's previous array.
        ReDim Reactions(1)
        CosA = Cos(Alpha) : SinA = Sin(Alpha)
        CosB = Cos(Beta) : SinB = Sin(Beta)
        ' The cosines and sines are computed once and shared by every per-load call below.
        CosAmoinsB = Cos(Alpha - Beta)

        Select Case Support
            Case Cls_Beam.Enu_Supports.Console
                For i = 0 To Me.PonctualLoads.Count - 1
                    ' Only the vertical reaction and the moment are summed; the RhG of each load
                    ' is discarded here.
                    ReactionsConsoleChargePonctuelle(BeamType, i, Portee, CosA, SinA, CosB, SinB, CosAmoinsB, RvG, RhG, MeG)
                    Reactions(0) += RvG
                    Reactions(1) += MeG
                Next
                For i = 0 To Me.DistributedLoads.Count - 1
                    ReactionsChargeLineique(BeamType, Support, i, Portee, CosA, SinA, CosB, SinB, CosAmoinsB, RvG, RhG, RvD, MeG)
                    Reactions(0) += RvG
                    Reactions(1) += MeG
                Next
                ' The surface resultant is taken as acting at mid-span, hence the lever Portee /
                ' 2.
                Reactions(0) += SLResultV
                Reactions(1) += SLResultV * Portee / 2
            Case Cls_Beam.Enu_Supports.BiAppuyee
                For i = 0 To Me.PonctualLoads.Count - 1
                    ReactionsBiAppuyeeChargePonctuelle(BeamType, i, Portee, CosA, SinA, CosB, SinB, CosAmoinsB, RvG, RhG, RvD)
                    Reactions(0) += RvG
                    Reactions(1) += RvD
                Next
                For i = 0 To Me.DistributedLoads.Count - 1
                    ReactionsChargeLineique(BeamType, Support, i, Portee, CosA, SinA, CosB, SinB, CosAmoinsB, RvG, RhG, RvD, MeG)
                    Reactions(0) += RvG
                    Reactions(1) += RvD
                Next
                ' End moments add a couple: (M0 + M1) / Portee goes up at x = 0 and down at x =
                ' Portee. Example: EndMoments 3 and 5 on Portee 8 add 1 to Reactions(0) and
                ' subtract 1 from Reactions(1). The cantilever branch does not include end
                ' moments.
                Reactions(0) += (Me.EndMoments(0) + Me.EndMoments(1)) / Portee
                Reactions(1) -= (Me.EndMoments(0) + Me.EndMoments(1)) / Portee

                Reactions(0) += SLResultV / 2
                Reactions(1) += SLResultV / 2
        End Select
    End Sub
    ''' <summary>
    ''' End reactions of the curved beam. Point-load positions are read as angles, since their sine
    ''' and cosine are taken. KG and KD always add up to the vertical share, Force or Force *
    ''' cos(xPos); RCourbure / Portee * sin(xPos) shifts part of it from one end to the other.
    ''' Example: xPos = 0 splits the force equally. SLResultV is overwritten locally, so the value
    ''' passed in never reaches these reactions.
    ''' </summary>
    Private Sub GetReactionsPoutreCourbe(ByVal Portee As Double, ByVal RCourbure As Double, ByVal SLResultV As Double, ByRef Reactions() As Double)
        Dim i As Integer
        Dim KG As Double, KD As Double

        Dim sinThetaM As Double, CosThetaM As Double

        SLResultV = 0
        ReDim Reactions(1)
        ' Each point load adds its own KG and KD to the running totals.
        For i = 0 To Me.PonctualLoads.Count - 1
            sinThetaM = Sin(Me.PonctualLoads(i).xPos)
            Select Case Me.PonctualLoads(i).Type
                Case Cls_Force.Enu_Orientation.Normale
                    CosThetaM = Cos(Me.PonctualLoads(i).xPos)
                    KG = Me.PonctualLoads(i).Force * CosThetaM * (0.5 - RCourbure / Portee * sinThetaM)
                    KD = Me.PonctualLoads(i).Force * CosThetaM * (0.5 + RCourbure / Portee * sinThetaM)
                Case Cls_Force.Enu_Orientation.Verticale
                    KG = Me.PonctualLoads(i).Force * (0.5 - RCourbure / Portee * sinThetaM)
                    KD = Me.PonctualLoads(i).Force * (0.5 + RCourbure / Portee * sinThetaM)
            End Select
            Reactions(0) += KG
            Reactions(1) += KD
        Next

        Dim AlphaDemiAngle As Double

        ' AlphaDemiAngle is the half angle of the arc. Portee must not exceed 2 * RCourbure,
        ' otherwise Asin returns NaN and every reaction becomes NaN. Example: Portee 6 and
        ' RCourbure 5 give Asin(0.6), about 0.6435.
        AlphaDemiAngle = Asin(Portee / (2 * RCourbure))
        ' A distributed load covers the whole arc: only ForceQ1 is read, and each end gets half.
        ' Normale and Projetee give RCourbure * sin(AlphaDemiAngle) = Portee / 2 per end, that is
        ' 3 * ForceQ1 in the example above. Verticale uses the half arc length RCourbure *
        ' AlphaDemiAngle, about 3.2175 * ForceQ1.
        For i = 0 To Me.DistributedLoads.Count - 1
            Select Case Me.DistributedLoads(i).Type
                Case Cls_ForceRepartie.Enu_Orientation.Normale
                    KG = RCourbure * Sin(AlphaDemiAngle) * Me.DistributedLoads(i).ForceQ1
                Case Cls_ForceRepartie.Enu_Orientation.Projetee
                    KG = RCourbure * Sin(AlphaDemiAngle) * Me.DistributedLoads(i).ForceQ1
                Case Cls_ForceRepartie.Enu_Orientation.Verticale
                    KG = RCourbure * AlphaDemiAngle * Me.DistributedLoads(i).ForceQ1
            End Select
            KD = KG
            Reactions(0) += KG
            Reactions(1) += KD
        Next


        ' Same end-moment couple as on the straight beam.
        KG = (Me.EndMoments(0) + Me.EndMoments(1)) / Portee
        Reactions(0) += KG
        Reactions(1) -= KG

    End Sub
    ''' <summary>
    ''' Entry point for reactions. BeamType 4 goes to the curved routine, which ignores Support,
    ''' Alpha, Beta and the incoming SLResultV. Every other BeamType goes to the straight-beam
    ''' routine, which ignores RCourbure. What the two Reactions entries mean depends on the path
    ''' taken.
    ''' </summary>
    Sub GetReactions(ByVal BeamType As Short, ByVal Support As Cls_Beam.Enu_Supports, ByVal Portee As Double, ByVal RCourbure As Double, ByVal Alpha As Double, ByVal Beta As Double, ByVal SLResultV As Double, ByRef Reactions() As Double)
        If BeamType = 4 Then
            Me.GetReactionsPoutreCourbe(Portee, RCourbure, SLResultV, Reactions)
        Else
            Me.GetReactionsPoutreDroite(BeamType, Support, Portee, Alpha, Beta, SLResultV, Reactions)
        End If
    End Sub
    '=======================================================================================================================================
    Private Sub GetMVNInternesCourbe(ByVal xSection() As Double, ByVal nSections As Integer, ByVal RCourbure As Double, ByVal Portee As Double, ByRef Moments() As Double, ByRef EffortsT(,) As Double, ByRef EffortsN(,) As Double)
        Dim cosX() As Double
        Dim mdx As Double
        Dim i As Integer
        Dim j As Integer
        Dim ForceV As Double, _
        ForceH As Double, _
        ForceTrans As Double, _
        ForceAxiale As Double, _
        sinB As Double, _
        cosB As Double, _
        Fn As Double, _
        Ft As Double, _
        DemiCorde As Double
        Dim AlphaDemiAngle As Double, cosAlpha As Double, sinAlpha As Double
        Dim cosXi() As Double


        ' The tolerance for a section carrying a load is a thousandth of the angular range of the
        ' sections. With xSection in increasing order it is positive; otherwise no section counts
        ' as carrying a load.
        mdx = (xSection(nSections - 1) - xSection(0)) / 1000

        ReDim cosX(nSections - 1)
        ReDim cosXi(nSections - 1)
        ' cosX holds the cosine and cosXi the sine of each section angle; both are computed once
        ' and reused by every load.
        For j = 0 To nSections - 1
            cosX(j) = Cos(xSection(j))
            cosXi(j) = Sin(xSection(j))
        Next


        ' ReDim zeroes the outputs, so nothing from a previous call carries over.
        ReDim Moments(nSections - 1)
        ReDim EffortsT(nSections - 1, 1)
        ReDim EffortsN(nSections - 1, 1)

        ' DemiCorde equals RCourbure * cos(AlphaDemiAngle), the distance from the arc centre to
        ' the chord. Example: RCourbure 5 and Portee 6 give Sqrt(100 - 36) / 2 = 4 = 5 * 0.8.
        DemiCorde = Sqrt(4 * RCourbure ^ 2 - Portee ^ 2) / 2

        ' Each point load is applied section by section. The two reaction expressions with 0.5 +/-
        ' RCourbure / Portee * sinB match KD and KG of GetReactionsPoutreCourbe, scaled by cosB
        ' for a normal load.
        For i = 0 To Me.PonctualLoads.Count - 1
            sinB = Sin(Me.PonctualLoads(i).xPos)
            cosB = Cos(Me.PonctualLoads(i).xPos)
            ForceH = 0 : ForceV = 0
            ForceAxiale = Me.PonctualLoads(i).Force * (0.5 - RCourbure / Portee * sinB)
            ForceTrans = Me.PonctualLoads(i).Force * (0.5 + RCourbure / Portee * sinB)
            Select Case Me.PonctualLoads(i).Type
                Case Cls_Force.Enu_Orientation.Normale


                    ' A section carrying the load gets one reaction's expression in column 0 and
                    ' the other's in column 1, so the jump in shear and normal force appears
                    ' between the two columns.
                    For j = 0 To nSections - 1
                        If Abs(Me.PonctualLoads(i).xPos - xSection(j)) < mdx Then
                            'Section porte la charge
                            Fn = Me.PonctualLoads(i).Force * cosB * (0.5 + RCourbure / Portee * sinB)
                            EffortsN(j, 0) -= Fn * cosXi(j)
                            EffortsT(j, 0) += Fn * cosX(j)
                            Fn = Me.PonctualLoads(i).Force * cosB * (0.5 - RCourbure / Portee * sinB)
                            Ft = Me.PonctualLoads(i).Force * sinB
                            EffortsN(j, 1) += Fn * cosXi(j) - Ft * cosX(j)
                            EffortsT(j, 1) += Ft * cosXi(j) - Fn * cosX(j)
                            ' The moment under the load is KG times the lever Portee * (0.5 +
                            ' RCourbure / Portee * sinB), which simplifies to Force * Portee *
                            ' (1/4 - (RCourbure / Portee * sinB)^2). Example: a load at angle 0
                            ' with Force 10 and Portee 6 gives 10 * 6 * 0.25 = 15.
                            Moments(j) += Me.PonctualLoads(i).Force * Portee * (1 / 4 - (RCourbure / Portee * sinB) ^ 2)

                        ElseIf Me.PonctualLoads(i).xPos < xSection(j) Then
                            'Section à gauche de la charge
                            Fn = Me.PonctualLoads(i).Force * cosB * (0.5 + RCourbure / Portee * sinB)
                            EffortsN(j, 0) -= Fn * cosXi(j)
                            EffortsN(j, 1) -= Fn * cosXi(j)
                            EffortsT(j, 0) += Fn * cosX(j)
                            EffortsT(j, 1) += Fn * cosX(j)
                            ' The moment is the reaction built with 0.5 + ... times its horizontal
                            ' lever Portee / 2 - RCourbure * sin(section angle).
                            Moments(j) += Fn * (Portee / 2 - RCourbure * cosXi(j))
                        Else
                            'Section à droite de la charge
                            Fn = Me.PonctualLoads(i).Force * cosB * (0.5 - RCourbure / Portee * sinB)
                            Ft = Me.PonctualLoads(i).Force * sinB
                            EffortsN(j, 0) += Fn * cosXi(j) - Ft * cosX(j)
                            EffortsN(j, 1) += Fn * cosXi(j) - Ft * cosX(j)
                            EffortsT(j, 0) += Ft * cosXi(j) - Fn * cosX(j)
                            EffortsT(j, 1) += Ft * cosXi(j) - Fn * cosX(j)
                            Moments(j) += Fn * (Portee / 2 + RCourbure * cosXi(j))
                        End If
                    Next


                ' Vertical point loads follow the same three cases as the normal ones, without
                ' cosB and without the tangential component Ft.
                Case Cls_Force.Enu_Orientation.Verticale
                    For j = 0 To nSections - 1
                        If Abs(Me.PonctualLoads(i).xPos - xSection(j)) < mdx Then
                            'Section porte la charge
                            Fn = Me.PonctualLoads(i).Force * (0.5 + RCourbure / Portee * sinB)
                            EffortsN(j, 0) -= Fn * cosXi(j)
                            EffortsT(j, 0) += Fn * cosX(j)
                            Fn = Me.PonctualLoads(i).Force * (0.5 - RCourbure / Portee * sinB)
                            EffortsN(j, 1) += Fn * cosXi(j)
                            EffortsT(j, 1) -= Fn * cosX(j)
                            Moments(j) += Me.PonctualLoads(i).Force * Portee * (1 / 4 - (RCourbure / Portee * sinB) ^ 2)

                        ElseIf Me.PonctualLoads(i).xPos < xSection(j) Then
                            'Section à gauche de la charge
                            Fn = Me.PonctualLoads(i).Force * (0.5 + RCourbure / Portee * sinB)
                            EffortsN(j, 0) -= Fn * cosXi(j)
                            EffortsN(j, 1) -= Fn * cosXi(j)
                            EffortsT(j, 0) += Fn * cosX(j)
                            EffortsT(j, 1) += Fn * cosX(j)
                            Moments(j) += Fn * (Portee / 2 - RCourbure * cosXi(j))
                        Else
                            'Section à droite de la charge
                            Fn = Me.PonctualLoads(i).Force * (0.5 - RCourbure / Portee * sinB)
                            EffortsN(j, 0) += Fn * cosXi(j)
                            EffortsN(j, 1) += Fn * cosXi(j)
                            EffortsT(j, 0) -= Fn * cosX(j)
                            EffortsT(j, 1) -= Fn * cosX(j)
                            Moments(j) += Fn * (Portee / 2 + RCourbure * cosXi(j))
                        End If
                    Next
            End Select
        Next

        ' Distributed loads use the half angle of the whole arc, so the rule Portee <= 2 *
        ' RCourbure applies here too. Each type reads only ForceQ1 and spans the whole arc.
        AlphaDemiAngle = Asin(Portee / (2 * RCourbure))
        cosAlpha = Cos(AlphaDemiAngle)
        sinAlpha = Sin(AlphaDemiAngle)
        For i = 0 To Me.DistributedLoads.Count - 1
            Select Case Me.DistributedLoads(i).Type
                Case Cls_ForceRepartie.Enu_Orientation.Normale
                    ForceTrans = Me.DistributedLoads(i).ForceQ1 * RCourbure
                    For j = 0 To nSections - 1
                        EffortsT(j, 0) += ForceTrans * cosXi(j) * cosAlpha
                        EffortsT(j, 1) += ForceTrans * cosXi(j) * cosAlpha
                        EffortsN(j, 0) += ForceTrans * (cosX(j) * cosAlpha - 1)
                        EffortsN(j, 1) += ForceTrans * (cosX(j) * cosAlpha - 1)
                        ' The moment term RCourbure * cosAlpha * (cos x - cosAlpha) vanishes at
                        ' both ends, where cos x = cosAlpha.
                        Moments(j) += ForceTrans * RCourbure * cosAlpha * (cosX(j) - cosAlpha)
                    Next
                Case Cls_ForceRepartie.Enu_Orientation.Projetee
                    ForceAxiale = Me.DistributedLoads(i).ForceQ1 * RCourbure
                    For j = 0 To nSections - 1
                        EffortsT(j, 0) += ForceAxiale * cosXi(j) * cosX(j)
                        EffortsT(j, 1) += ForceAxiale * cosXi(j) * cosX(j)
                        EffortsN(j, 0) -= ForceAxiale * cosXi(j) ^ 2
                        EffortsN(j, 1) -= ForceAxiale * cosXi(j) ^ 2
                        ' sinAlpha^2 - sin(x)^2 also vanishes at the ends. At angle 0 the moment
                        ' is ForceQ1 * RCourbure^2 / 2 * sinAlpha^2 = ForceQ1 * Portee^2 / 8.
                        Moments(j) += ForceAxiale * RCourbure / 2 * (sinAlpha ^ 2 - cosXi(j) ^ 2)
                    Next

                Case Cls_ForceRepartie.Enu_Orientation.Verticale
                    ForceTrans = RCourbure * AlphaDemiAngle * Me.DistributedLoads(i).ForceQ1
                    ForceAxiale = ForceTrans
                    For j = 0 To nSections - 1
                        ' ForceH grows linearly with the section angle, RCourbure * xSection(j)
                        ' being the arc length from angle 0 to the section.
                        ForceH = RCourbure * xSection(j) * Me.DistributedLoads(i).ForceQ1
                        EffortsN(j, 0) -= ForceH * cosXi(j)
                        EffortsN(j, 1) -= ForceH * cosXi(j)
                        EffortsT(j, 0) += ForceH * cosX(j)
                        EffortsT(j, 1) += ForceH * cosX(j)
                        Moments(j) += RCourbure * AlphaDemiAngle * Me.DistributedLoads(i).ForceQ1 * Portee / 2 - RCourbure ^ 2 * Me.DistributedLoads(i).ForceQ1 * xSection(j) * cosXi(j) - RCourbure ^ 2 * Me.DistributedLoads(i).ForceQ1 * (cosX(j) - Cos(AlphaDemiAngle))
                    Next
            End Select

        Next

        ' On the arc the moment varies as 0.5 * (M1 - M0) + RCourbure / Portee * sin(x) * (M1 +
        ' M0). Where sin(x) = Portee / (2 * RCourbure) this gives M1, and at the opposite end it
        ' gives -M0.
        If Abs(Me.EndMoments(0)) > 0 Or Abs(Me.EndMoments(1)) > 0 Then
            ForceTrans = (Me.EndMoments(0) + Me.EndMoments(1)) / Portee
            ForceAxiale = -ForceTrans
            ForceV = 0
            ForceH = 0
            For j = 0 To nSections - 1
                EffortsN(j, 0) += ForceTrans * cosXi(j)
                EffortsN(j, 1) += ForceTrans * cosXi(j)
                EffortsT(j, 0) -= ForceTrans * cosX(j)
                EffortsT(j, 1) -= ForceTrans * cosX(j)
                Moments(j) += 0.5 * (Me.EndMoments(1) - Me.EndMoments(0)) + RCourbure / Portee * cosXi(j) * (Me.EndMoments(1) + Me.EndMoments(0))
            Next
        End If

        ' The moment is EndNormal times the height RCourbure * cos(x) - DemiCorde above the chord,
        ' which is 0 at both ends. Example: RCourbure 5, Portee 6 and EndNormal 10 give 10 * (5 -
        ' 4) = 10 at angle 0.
        If Abs(Me.EndNormal) > 0 Then
            ForceV = -Me.EndNormal
            ForceH = 0
            ForceTrans = 0
            ForceAxiale = 0
            For j = 0 To nSections - 1
                EffortsN(j, 0) -= ForceV * cosX(j)
                EffortsN(j, 1) -= ForceV * cosX(j)
                EffortsT(j, 0) -= ForceV * cosXi(j)
                EffortsT(j, 1) -= ForceV * cosXi(j)
                Moments(j) -= ForceV * (RCourbure * cosX(j) - DemiCorde)
            Next
        End If
    End Sub
    ''' <summary>
    ''' Moment, shear (EffortsT) and normal force (EffortsN) at each xSection position, by
    ''' superposition: the outputs are zeroed, then each load adds its own contribution. BeamType 4
    ''' is delegated entirely to the curved routine. Columns 0 and 1 hold the values on either side
    ''' of a section. They differ only at a section carrying a point load, at an exact mid-span
    ''' section for end moments, or at the apex of a scissor beam. xSection is read but never
    ''' changed.
    ''' </summary>
    Sub GetMVNInternes(ByRef xSection() As Double, ByVal nSections As Integer, ByVal BeamType As Short, ByVal RCourbure As Double, ByVal LongueurSS As Double, ByVal Largeur As Double, ByVal Alpha As Double, ByVal Beta As Double, ByVal Gamma As Double, ByVal Portee As Double, ByVal LargeurSurf As Double, _
            ByVal hSupO As Double, ByVal hInfO As Double, _
            ByVal hSupE As Double, ByVal hInfE As Double, ByVal Support As Cls_Beam.Enu_Supports, ByRef Moments() As Double, ByRef EffortsT(,) As Double, ByRef EffortsN(,) As Double)
        Dim ForceV As Double, _
            ForceH As Double, _
            Force As Double, _
            MechanicalLever As Double, _
            sinB As Double, _
            cosB As Double
        Dim i As Integer
        Dim j As Integer
        Dim cosA As Double
        Dim sinA As Double
        Dim Coef As Double

        If BeamType = 4 Then
            Me.GetMVNInternesCourbe(xSection, nSections, RCourbure, Portee, Moments, EffortsT, EffortsN)
            Exit Sub
        End If

        Dim KR As Double, _
        ForceLocVert As Double, _
        ForceLocHor As Double, _
        ResVert As Double, _
        ResHor As Double, _
        ResGauche As Double, _
        cosAmoinsB As Double, _
        RvG As Double,
        RvD As Double,
        RhG As Double,
        MeG As Double

        Dim xO As Double, xE As Double, qE As Double, qO As Double, qI As Double
        Dim QResPartielle As Double, _
            QResPart1 As Double, _
            QResPart2 As Double, _
            xQResPartielle As Double, _
            xQResPart1 As Double, _
            xQResPart2 As Double
        Dim FN As Double, _
            FT As Double, _
            RH As Double, _
            RV As Double
        ' Lc marks the scissor beam and goes to ProjectionReactionDansRepereLocal with every set
        ' of reactions.
        Dim Lc As Boolean = BeamType = 3
        ReDim Moments(nSections - 1)
        ReDim EffortsT(nSections - 1, 1)
        ReDim EffortsN(nSections - 1, 1)

        Dim TmpForces2() As Double


        Dim Z As Double = 0
        ' Angles are converted once; every load below uses the same cosines and sines.
        cosA = Cos(Alpha) : sinA = Sin(Alpha)
        cosB = Cos(Beta) : sinB = Sin(Beta)
        cosAmoinsB = Cos(Alpha - Beta)

        Dim SymCoef As Double = 1
        ReDim TmpForces2(nSections - 1)
        If BeamType = 3 Then SymCoef = -1
        For i = 0 To nSections - 1
            If xSection(i) <= Portee / 2 Then
                TmpForces2(i) = 1
            Else
                TmpForces2(i) = SymCoef
            End If
        Next

        '
        'Calcul des efforts sous charges ponctuelles
        '
        Dim LongYfromZero As Double = 0
        ' For each point load, the support reactions come first and then pass through
        ' ProjectionReactionDansRepereLocal. ResVert and ResHor are then used for sections before
        ' the load, ForceLocVert and ForceLocHor for sections beyond it. MeG is forced to 0 on a
        ' simply supported beam and RvD on a cantilever, since each reaction routine sets only
        ' three of the four.
        For i = 0 To PonctualLoads.Count - 1
            Select Case Support
                Case Cls_Beam.Enu_Supports.BiAppuyee
                    ReactionsBiAppuyeeChargePonctuelle(BeamType, i, Portee, cosA, sinA, cosB, sinB, cosAmoinsB, RvG, RhG, RvD)
                    MeG = 0
                Case Cls_Beam.Enu_Supports.Console
                    ReactionsConsoleChargePonctuelle(BeamType, i, Portee, cosA, sinA, cosB, sinB, cosAmoinsB, RvG, RhG, MeG)
                    RvD = 0
            End Select
            ' LongYfromZero stays 0 here.
            ProjectionReactionDansRepereLocal(Lc, RvG, RvD, RhG, LongYfromZero, cosA, sinA, ResHor, ResVert, ForceLocHor, ForceLocVert)


            Select Case PonctualLoads(i).Type
                Case Cls_Force.Enu_Orientation.Normale
                    For j = 0 To nSections - 1
                        ' A section within 1e-4 of the load counts as carrying it. Column 0 takes
                        ' the values from the x = 0 side and column 1 those from the far side.
                        If xSection(j) + 1e-4 < PonctualLoads(i).xPos Then
                            Moments(j) += -MeG + ResVert * xSection(j) / cosA
                            EffortsT(j, 0) += -ResVert
                            EffortsT(j, 1) += -ResVert
                            EffortsN(j, 0) += -ResHor
                            EffortsN(j, 1) += -ResHor
                        ElseIf Abs(xSection(j) - PonctualLoads(i).xPos) <= 1.0E-04 Then
                            Moments(j) += -MeG + ResVert * xSection(j) / cosA
                            EffortsT(j, 0) += -ResVert
                            EffortsT(j, 1) += ForceLocVert
                            EffortsN(j, 0) += -ResHor
                            EffortsN(j, 1) += ForceLocHor
                        Else
                            Moments(j) += ForceLocVert * (Portee - xSection(j)) / cosA
                            EffortsT(j, 0) += ForceLocVert
                            EffortsT(j, 1) += ForceLocVert
                            EffortsN(j, 0) += ForceLocHor
                            EffortsN(j, 1) += ForceLocHor
                        End If
                    Next
                ' Vertical loads use the raw reactions. Force 10 at 2 on a simply supported Portee
                ' 8 gives RvG 7.5 and RvD 2.5. The moment is then 7.5 at section 1, 15 under the
                ' load (7.5 * 2, equal to 2.5 * 6) and 10 at section 4 (RvD * (8 - 4)).
                Case Cls_Force.Enu_Orientation.Verticale
                    For j = 0 To nSections - 1
                        If xSection(j) + 1e-4 < PonctualLoads(i).xPos Then
                            Moments(j) += -MeG + RvG * xSection(j)
                            EffortsT(j, 0) += -ResVert
                            EffortsT(j, 1) += -ResVert
                            EffortsN(j, 0) += -ResHor
                            EffortsN(j, 1) += -ResHor
                        ElseIf Abs(xSection(j) - PonctualLoads(i).xPos) <= 1.0E-04 Then
                            Moments(j) += -MeG + RvG * xSection(j)
                            EffortsT(j, 0) += -ResVert
                            EffortsT(j, 1) += ForceLocVert
                            EffortsN(j, 0) += -ResHor
                            EffortsN(j, 1) += ForceLocHor
                        Else
                            Moments(j) += RvD * (Portee - xSection(j))
                            EffortsT(j, 0) += ForceLocVert
                            EffortsT(j, 1) += ForceLocVert
                            EffortsN(j, 0) += ForceLocHor
                            EffortsN(j, 1) += ForceLocHor
                        End If
                    Next
            End Select
        Next
        '
        'Calcul des efforts sous charges distribuées
        '
        For i = 0 To Me.DistributedLoads.Count - 1
            ' Distributed loads follow the same pattern: reactions first, then the projection.
            ReactionsChargeLineique(BeamType, Support, i, Portee, cosA, sinA, cosB, sinB, cosAmoinsB, RvG, RhG, RvD, MeG)
            ProjectionReactionDansRepereLocal(Lc, RvG, RvD, RhG, LongYfromZero, cosA, sinA, ResHor, ResVert, ForceLocHor, ForceLocVert)

            ' The ends are sorted again here because the positions are read directly; the sort
            ' matches ReactionsChargeLineique, so xO <= xE.
            If Me.DistributedLoads(i).xPos1 <= Me.DistributedLoads(i).xPos2 Then
                xO = Me.DistributedLoads(i).xPos1
                xE = Me.DistributedLoads(i).xPos2
                qO = Me.DistributedLoads(i).ForceQ1
                qE = Me.DistributedLoads(i).ForceQ2
            Else
                xO = Me.DistributedLoads(i).xPos2
                xE = Me.DistributedLoads(i).xPos1
                qO = Me.DistributedLoads(i).ForceQ2
                qE = Me.DistributedLoads(i).ForceQ1
            End If


            ' A zero-length load adds nothing at all.
            If Abs(xE - xO) > 0 Then
                ' These factors scale the partial resultant inside the loaded zone according to
                ' the load orientation: ForceH for the moment lever, MechanicalLever for the
                ' shear, and Force for the normal force.
                Select Case Me.DistributedLoads(i).Type
                    Case Cls_ForceRepartie.Enu_Orientation.Normale
                        ForceV = 1 / cosB
                        ForceH = cosAmoinsB / cosA
                        Force = sinA * cosB - sinB * cosA
                        MechanicalLever = cosAmoinsB / cosA
                    Case Cls_ForceRepartie.Enu_Orientation.Projetee
                        ForceV = 1
                        ForceH = 1
                        Force = sinA
                        MechanicalLever = cosA
                    Case Cls_ForceRepartie.Enu_Orientation.Verticale
                        ForceV = 1 / cosB
                        ForceH = 1
                        Force = sinA
                        MechanicalLever = cosA
                End Select

                ' Sections at or before xO see only the reactions, and sections at or after xE
                ' only the far-side reaction. A section inside the zone also subtracts the
                ' resultant of the load between xO and itself. Example: a load of 2 over 0 to 8
                ' gives, at section 4, a Projetee partial resultant of 8, which enters the moment
                ' as 8 * (4 - xQRes) * ForceH.
                For j = 0 To nSections - 1
                    If xSection(j) <= xO Then
                        'Le point d'abscisse XSection(j) est à gauche de la charge trap?
                        Moments(j) += -MeG + ResVert * xSection(j) / cosA
                        EffortsT(j, 0) += -ResVert
                        EffortsT(j, 1) += -ResVert
                        EffortsN(j, 0) += -ResHor
                        EffortsN(j, 1) += -ResHor
                    ElseIf xSection(j) >= xE Then
                        'Le point d'abscisse XSection(j) est à droite de la charge trap?
                        Moments(j) = Moments(j) + ForceLocVert * (Portee - xSection(j)) / cosA
                        EffortsT(j, 0) += ForceLocVert
                        EffortsT(j, 1) += ForceLocVert
                        EffortsN(j, 0) += ForceLocHor
                        EffortsN(j, 1) += ForceLocHor
                    Else
                        'Le point d'abscisse XSection(j) porte la charge trap?
                        If Lc Then
                            If xSection(j) <= Portee / 2 Then
                                qI = (qO + (qE - qO) / (xE - xO) * (xSection(j) - xO))
                                ResultanteChargeLineique(qO, qI, xO, xSection(j), cosB, Me.DistributedLoads(i).Type, QResPartielle, xQResPartielle)
                                Moments(j) += -MeG + ResVert * xSection(j) / cosA - QResPartielle * (xSection(j) - xQResPartielle) * ForceH
                                EffortsT(j, 0) += -ResVert + QResPartielle * MechanicalLever
                                EffortsT(j, 1) += -ResVert + QResPartielle * MechanicalLever
                                EffortsN(j, 0) += -ResHor + QResPartielle * Force
                                EffortsN(j, 1) += -ResHor + QResPartielle * Force
                            ElseIf xO < Portee / 2 Then
                                'une partie est à GAUCHE
                                ResGauche = (qO + (qE - qO) / (xE - xO) * (Portee / 2 - xO))

                                'une partie à gauche
                                qI = (qO + (qE - qO) / (xE - xO) * (xSection(j) - xO))
                                Call ResultanteChargeLineique(qO, ResGauche, xO, Portee / 2, cosB, Me.DistributedLoads(i).Type, QResPart1, xQResPart1)
                                Call ResultanteChargeLineique(ResGauche, qI, Portee / 2, xSection(j), cosB, Me.DistributedLoads(i).Type, QResPart2, xQResPart2)
                                'Partie à gauche de la section
                                Moments(j) += -MeG + ResVert * xSection(j) / cosA - QResPart1 * (xSection(j) - xQResPart1) * ForceH - QResPart2 * (xSection(j) - xQResPart2) * ForceH
                                EffortsT(j, 0) += -ResVert + (QResPart1 + QResPart2) * MechanicalLever
                                EffortsT(j, 1) += -ResVert + (QResPart1 + QResPart2) * MechanicalLever
                                EffortsN(j, 0) += -ResHor + (QResPart1 - QResPart2) * Force
                                EffortsN(j, 1) += -ResHor + (QResPart1 - QResPart2) * Force
                            Else
                                ' When the whole loaded part lies beyond the apex, its
                                ' normal-force term is negative.
                                qI = (qO + (qE - qO) / (xE - xO) * (xSection(j) - xO))
                                Call ResultanteChargeLineique(qO, qI, xO, xSection(j), cosB, Me.DistributedLoads(i).Type, QResPart1, xQResPart1)
                                Moments(j) += -MeG + ResVert * xSection(j) / cosA - QResPart1 * (xSection(j) - xQResPart1) * ForceH
                                EffortsT(j, 0) += -ResVert + QResPart1 * MechanicalLever
                                EffortsT(j, 1) += -ResVert + QResPart1 * MechanicalLever
                                EffortsN(j, 0) += -ResHor - QResPart1 * Force
                                EffortsN(j, 1) += -ResHor - QResPart1 * Force
                            End If
                        Else
                            ' qI interpolates linearly: qO 1 and qE 3 over 2 to 6 give 2 at
                            ' section 4.
                            qI = (qO + (qE - qO) / (xE - xO) * (xSection(j) - xO))
                            Call ResultanteChargeLineique(qO, qI, xO, xSection(j), cosB, Me.DistributedLoads(i).Type, QResPart1, xQResPart1)
                            Moments(j) += -MeG + ResVert * xSection(j) / cosA - QResPart1 * (xSection(j) - xQResPart1) * ForceH
                            EffortsT(j, 0) += -ResVert + QResPart1 * MechanicalLever
                            EffortsT(j, 1) += -ResVert + QResPart1 * MechanicalLever
                            EffortsN(j, 0) += -ResHor + QResPart1 * Force
                            EffortsN(j, 1) += -ResHor + QResPart1 * Force
                        End If
                    End If
                Next
            End If
        Next
        '
        'Calcul des efforts sous charge surfacique
        '
        If Me.SurfacicF <> 0 Then
            ' The surface load gets its own reactions and then the same projection. The reactions
            ' use Largeur, while the running load below uses LargeurSurf.
            ReactionsSurfacicLoad(BeamType, Support, Portee, LongueurSS, Largeur, Beta, cosA, sinA, cosB, sinB, RvG, RhG, MeG, RvD)
            ProjectionReactionDansRepereLocal(Lc, RvG, RvD, RhG, LongYfromZero, cosA, sinA, ResHor, ResVert, ForceLocHor, ForceLocVert)
            ' The orientation sets how the running load enters the moment lever (ForceH), the
            ' shear divisor (ForceV) and the normal-force share (Coef). A Normale surface load
            ' adds nothing to the normal force here, because Coef is 0.
            Select Case Me.OrientSurf
                Case Cls_ForceRepartie.Enu_Orientation.Normale : ForceH = 1 / cosA : ForceV = 1 : Coef = 0
                Case Cls_ForceRepartie.Enu_Orientation.Projetee : ForceH = 1 : ForceV = 1 / cosA : Coef = sinA
                Case Cls_ForceRepartie.Enu_Orientation.Verticale : ForceH = 1 / cosA : ForceV = ForceH : Coef = sinA
            End Select

            Select Case BeamType
                Case 1, 2, 5, 8, 9 'Poutre droite
                    For j = 0 To nSections - 1
                        ' FN is the load accumulated from x = 0 to the section, taken as uniform,
                        ' so its moment about the section is FN * xSection / 2. Example:
                        ' LargeurSurf 2, SurfacicF 0.5 and ForceH 1 at section 3 give FN = 3 and a
                        ' moment term of -4.5.
                        FN = ForceH * LargeurSurf * Me.SurfacicF * xSection(j)
                        Moments(j) += -MeG + ForceV * RvG * xSection(j) - FN * xSection(j) / 2
                        EffortsT(j, 0) += -ResVert + FN / ForceV
                        EffortsT(j, 1) += -ResVert + FN / ForceV
                        EffortsN(j, 0) += -ResHor + FN * Coef
                        EffortsN(j, 1) += -ResHor + FN * Coef
                    Next
                Case 3 'Poutre en ciseux
                    Select Case Me.OrientSurf
                        Case Cls_ForceRepartie.Enu_Orientation.Projetee, Cls_ForceRepartie.Enu_Orientation.Verticale
                            For j = 0 To nSections - 1
                                FN = ForceH * LargeurSurf * Me.SurfacicF * xSection(j)
                                ' Exact equality with Portee / 2 marks the apex: column 0 keeps
                                ' the first-half formula and column 1 the second-half one. Unlike
                                ' the point loads, no tolerance applies, so an apex section must
                                ' hold exactly Portee / 2.
                                If xSection(j) < Portee / 2 Then
                                    Moments(j) += -MeG + ForceV * RvG * xSection(j) - FN * xSection(j) / 2
                                    EffortsT(j, 0) += -ResVert + FN / ForceV
                                    EffortsT(j, 1) += -ResVert + FN / ForceV
                                    EffortsN(j, 0) += -ResHor + FN * Coef
                                    EffortsN(j, 1) += -ResHor + FN * Coef
                                ElseIf xSection(j) = Portee / 2 Then
                                    Moments(j) += -MeG + ForceV * RvG * xSection(j) - FN * xSection(j) / 2
                                    EffortsT(j, 0) += -ResVert + FN / ForceV
                                    EffortsN(j, 0) += -ResHor + FN * Coef
                                    EffortsT(j, 1) += (FN - RvG) * cosA - RhG * sinA
                                    EffortsN(j, 1) += (RvG - FN) * sinA - RhG * cosA
                                Else
                                    ' Beyond the apex the horizontal reaction RhG acts with the
                                    ' lever (Portee - xSection) * SinA / CosA.
                                    Moments(j) += -MeG + RvG * xSection(j) - RhG * (Portee - xSection(j)) * sinA / cosA - FN * xSection(j) / 2
                                    EffortsT(j, 0) += (FN - RvG) * cosA - RhG * sinA
                                    EffortsT(j, 1) += (FN - RvG) * cosA - RhG * sinA
                                    EffortsN(j, 0) += (RvG - FN) * sinA - RhG * cosA
                                    EffortsN(j, 1) += (RvG - FN) * sinA - RhG * cosA
                                End If
                            Next
                        Case Cls_ForceRepartie.Enu_Orientation.Normale
                            For j = 0 To nSections - 1
                                ' FN = RH + RV = LargeurSurf * SurfacicF * xSection / cosA. RH is
                                ' the constant part up to the apex, and RV the remainder, which is
                                ' negative before the apex. Example: LargeurSurf * SurfacicF = 1,
                                ' Portee 8, cosA 1 and section 6 give RH 4, RV 2 and FN 6.
                                RH = LargeurSurf * Me.SurfacicF * Portee / 2 / cosA
                                RV = LargeurSurf * Me.SurfacicF * (xSection(j) - Portee / 2) / cosA
                                FN = RH + RV
                                If xSection(j) < Portee / 2 Then
                                    Moments(j) += -MeG + ForceV * RvG * xSection(j) - FN * xSection(j) / 2
                                    EffortsT(j, 0) += -ResVert + FN / ForceV
                                    EffortsT(j, 1) += -ResVert + FN / ForceV
                                    EffortsN(j, 0) += -ResHor + FN * Coef
                                    EffortsN(j, 1) += -ResHor + FN * Coef
                                ElseIf xSection(j) = Portee / 2 Then
                                    Moments(j) += -MeG + ForceV * RvG * xSection(j) - FN * xSection(j) / 2
                                    EffortsT(j, 0) += -ResVert + FN / ForceV
                                    EffortsN(j, 0) += -ResHor + FN * Coef
                                    EffortsT(j, 1) += -RhG * sinA - RvG * cosA + RV + RH * (2 * cosA ^ 2 - 1)
                                    EffortsN(j, 1) += -RhG * cosA + RvG * sinA - 2 * RH * sinA * cosA
                                Else
                                    Moments(j) += -MeG + RvG * xSection(j) - RhG * (Portee - xSection(j)) * sinA / cosA - (RH / cosA) * (Portee / 4 + (xSection(j) - Portee / 2) * (2 * cosA ^ 2 - 1)) - (RV / cosA) * (xSection(j) - Portee / 2) / 2
                                    EffortsT(j, 0) += -RhG * sinA - RvG * cosA + RV + RH * (2 * cosA ^ 2 - 1)
                                    EffortsT(j, 1) += -RhG * sinA - RvG * cosA + RV + RH * (2 * cosA ^ 2 - 1)
                                    EffortsN(j, 0) += -RhG * cosA + RvG * sinA - 2 * RH * sinA * cosA
                                    EffortsN(j, 1) += -RhG * cosA + RvG * sinA - 2 * RH * sinA * cosA

                                End If

                            Next
                    End Select
            End Select
        End If
        '
        '
        'Traitement des moments ponctuels en extrémité
        If Abs(Me.EndMoments(0)) > 0 Or Abs(Me.EndMoments(1)) > 0 Then
            ' End moments produce the couple (M0 + M1) / Portee, projected like the other
            ' reactions. The moment switches at mid-span from the -EndMoments(0) form to the
            ' EndMoments(1) form.
            RvG = (Me.EndMoments(0) + Me.EndMoments(1)) / Portee
            RvD = -RvG
            RhG = 0 : LongYfromZero = 0
            ProjectionReactionDansRepereLocal(Lc, RvG, RvD, RhG, LongYfromZero, cosA, sinA, ResHor, ResVert, ForceLocHor, ForceLocVert)

            ' KR is compared exactly, so only a section at exactly mid-span gets different values
            ' in its two shear columns. End moments leave the normal force unchanged.
            KR = Portee / 2
            For j = 0 To nSections - 1
                If xSection(j) < KR Then
                    Moments(j) += -Me.EndMoments(0) + ResVert * xSection(j) / cosA
                    EffortsT(j, 0) += -ResVert
                    EffortsT(j, 1) += -ResVert
                ElseIf xSection(j) = KR Then
                    Moments(j) += -Me.EndMoments(0) + ResVert * xSection(j) / cosA
                    EffortsT(j, 0) += -ResVert
                    EffortsT(j, 1) += ForceLocVert
                Else
                    Moments(j) += Me.EndMoments(1) + ForceLocVert * (Portee - xSection(j)) / cosA
                    EffortsT(j, 0) += ForceLocVert
                    EffortsT(j, 1) += ForceLocVert
                End If
            Next
        End If
        '
        'Traitement des efforts normaux en extrémité
        If Abs(Me.EndNormal) > 0 Then
            ' The end axial force acts through a lever: FN at the x = 0 end and FT at the other,
            ' from hSupO and hSupE on the upper flange or hInfO and hInfE on the lower one. A
            ' scissor beam uses the x = 0 height at both ends. On the beam axis there is no lever,
            ' so only the normal force changes.
            Select Case Me.EndNLocation
                Case Cls_Chargement.Enu_EndForce.UpperFlange 'Au niveau de la Semelle Sup
                    FN = -Me.EndNormal * cosB * hSupO
                    If BeamType = 3 Then
                        FT = Me.EndNormal * cosB * hSupO
                    Else
                        FT = Me.EndNormal * cosB * hSupE
                    End If
                    ' The normal-force part is EndNormal * CosAmoinsB on the upper flange, the
                    ' full EndNormal on the axis, and EndNormal * cos(Gamma - Alpha) on the lower
                    ' flange.
                    RH = Me.EndNormal * cosAmoinsB
                Case Cls_Chargement.Enu_EndForce.BeamAxis 'Au niveau de l'axe
                    FN = 0 : FT = 0
                    RH = Me.EndNormal
                Case Cls_Chargement.Enu_EndForce.LowerFlange
                    ' The lower-flange case uses Gamma instead of Beta, rounded to Single like
                    ' Cos(Gamma - Alpha) below.
                    Dim cosG As Double = CSng(Cos(Gamma))
                    FN = Me.EndNormal * cosG * hInfO
                    If BeamType = 3 Then
                        FT = -Me.EndNormal * cosG * hInfO
                    Else
                        FT = -Me.EndNormal * cosG * hInfE
                    End If
                    RH = Me.EndNormal * CSng(Cos(Gamma - Alpha))
            End Select
            For j = 0 To nSections - 1
                ' The moment varies linearly from -FN at x = 0 to FT at x = Portee. Example:
                ' EndNormal 10 on the upper flange of a straight beam, with cosB 1, hSupO 0.3 and
                ' hSupE 0.5, gives FN = -3 and FT = 5, hence 3 at x = 0 and 5 at x = Portee. RH is
                ' added to both normal-force columns at every section.
                Moments(j) += (FT - (FN + FT) * (Portee - xSection(j)) / Portee)
                EffortsN(j, 0) += RH
                EffortsN(j, 1) += RH
            Next
        End If


    End Sub
    ''' <summary>
    ''' Scale factor equal to DimCarac divided by the largest absolute point force, so that force
    ''' maps to DimCarac. Returns 0 when there are no point loads or all of them are 0; distributed,
    ''' surface and end loads are not considered. Example: DimCarac 50 with forces 10 and -25 gives
    ''' 2.
    ''' </summary>
    Function CoefficientAffichage(ByVal DimCarac As Double) As Double
        Dim i As Integer
        Dim ForceVMax As Double

        CoefficientAffichage = 0
        ForceVMax = 0
        For i = 0 To Me.PonctualLoads.Count - 1
            ForceVMax = Math.Max(ForceVMax, Math.Abs(PonctualLoads(i).Force))
        Next
        If ForceVMax > 0 Then
            CoefficientAffichage = DimCarac / ForceVMax
        End If
        '+-------+
        '|CoefAff|         Coeficient pour l'affichage des Efforts
        '+-------+

    End Function

End Class
