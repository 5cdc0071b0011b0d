Imports System.Math

Partial Module Mod_NoteDeCalcul

    'dictionnaire qui contient tous les libellés linguistiques utilisés

    ''' <summary>
    ''' Finds the smallest net tee areas above and below the openings: for each opening that is not
    ''' a closed cell, it measures the tee heights at the opening centre and keeps the running
    ''' minimum of the upper and lower areas in A0Sup and A0Inf.
    ''' </summary>
    Private Sub AiresNettesMini(MyBeam As Cls_Beam, ByRef A0Sup As Double, ByRef A0Inf As Double)
        Dim lSup, lInf, mSup, mInf, gSup, tsSup, tsInf As Double
        Dim tfSup, tfInf, dxSup, dxInf As Double
        Dim Aux1, Aux2, Aux3, Aux4 As Double

        Dim Initialize As Boolean = True
        Dim asInit As Boolean = True

        ' When Type is 2 or 3, every opening is scanned; otherwise the loop stops after the first
        ' opening that is not a closed cell.
        Dim lSymetrie As Boolean = (MyBeam.Type = 3 Or MyBeam.Type = 2)

        mInf = MyBeam.AlphaSemelleInf
        mSup = MyBeam.AlphaAxeNeutre
        gSup = MyBeam.AlphaSemelleSup

        Dim iOuv As Integer = 1
        ' The loop starts at index 0 and asInit is updated at the end of each pass, so the first
        ' opening is always read.
        Do While asInit
            If MyBeam.Ouvertures(iOuv - 1).Remplissage <> Cls_Ouverture.Enu_Remplissage.CELLULEFERMEE Then
                MyBeam.HauteurSectionDroite(MyBeam.Ouvertures(iOuv - 1).xPos, dxSup, dxInf)

                ' The tee depth is the section height on that side at xPos minus the opening
                ' radius.
                tsSup = dxSup - MyBeam.Ouvertures(iOuv - 1).Diametre / 2
                tsInf = dxInf - MyBeam.Ouvertures(iOuv - 1).Diametre / 2

                ' Dividing by the cosine of the angle between flange and neutral axis gives the
                ' flange thickness along the cut; with equal angles it stays Tf.
                tfSup = MyBeam.SectionSup.Tf / Cos(gSup - mSup)
                tfInf = MyBeam.SectionInf.Tf / Cos(mInf - mSup)
                ' Only the area output lSup is used; the Aux values are discarded.
                ProprietesSectionTePhi(tsSup, MyBeam.SectionSup.Bf, tfSup, MyBeam.SectionSup.Tw, _
                                       MyBeam.SectionSup.Rc, 0, 0, _
                                       lSup, _
                                       Aux1, Aux2, Aux3, Aux4)
                ProprietesSectionTePhi(tsInf, MyBeam.SectionInf.Bf, tfInf, MyBeam.SectionInf.Tw, _
                                       MyBeam.SectionInf.Rc, 0, 0, _
                                       lInf, _
                                       Aux1, Aux2, Aux3, Aux4)
                If Initialize Then
                    A0Sup = lSup
                    A0Inf = lInf
                    Initialize = False
                    asInit = lSymetrie
                Else
                    A0Sup = Min(A0Sup, lSup)
                    A0Inf = Min(A0Inf, lInf)
                End If
            End If
            iOuv += 1
            ' The scan also ends once iOuv runs past the last opening.
            asInit = asInit And iOuv <= MyBeam.Ouvertures.Count
        Loop
    End Sub

    Private Sub EditionPageDeGarde(MyBeam As Cls_Beam)
        Dim Titre As String
        ' The ultra-summary level prints no cover page, and lPageGarde records whether one was
        ' written.
        If InfoACB.DetailNDC <> Enum_NiveauDetailNDC.UltraSynthese Then
            SautePage()
            Titre = Bloc("TITLE")
            AddTitreDoc(0, Titre.ToUpper)
            AddTitreDoc(1, MyBeam.BeamID)
            MyNote.AddLigneInRapport("\IMG FILLEDDRAW 10 80 30 NoCadre")
            MyNote.lPageGarde = True
        Else
            MyNote.lPageGarde = False
        End If
    End Sub

    Private Sub EditionParametres(MyBeam As Cls_Beam)
        Dim OOsc As Boolean

        ' The detailed, summary and complete levels print the same full sequence; levels not
        ' listed here print no parameters.
        Select Case InfoACB.DetailNDC
            Case Enum_NiveauDetailNDC.Detaillee, Enum_NiveauDetailNDC.Synthese, Enum_NiveauDetailNDC.Complete
                EditionParametresBase(MyBeam)
                EditionCoefficientsPoutre(MyBeam)

                ' The out-of-scope check runs once; its result also goes to EditionImplantation.
                OOsc = IsOutOfOriginalScope(MyBeam)
                If OOsc Then EditionOutOfScope(MyBeam)

                EditionImplantation(MyBeam, OOsc)
                EditeOuverturesLWO(MyBeam)
                EditeRaidissageLWO(MyBeam)
                EditionMaintienLateral(MyBeam)
                EditionSection(MyBeam, False)
                If MyBeam.EstPoutreMixte Then EditionDalle(MyBeam.Dalle)

                EditionDecoupe(MyBeam)
                EditionChargements(MyBeam)

                EditionCoefficientsGamma(MyBeam)
                EditionProprietesAcier(MyBeam)
                EditionCombinaisons(MyBeam)

                EditionPlanPoutre(MyBeam)
            ' The beam drawing level prints only the section, with True, and the beam plan.
            Case Enum_NiveauDetailNDC.DessinPoutre
                EditionSection(MyBeam, True)
                EditionPlanPoutre(MyBeam)
        End Select

    End Sub

End Module
