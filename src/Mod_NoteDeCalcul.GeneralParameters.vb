Partial Module Mod_NoteDeCalcul


    ''' <summary>
    ''' Writes the general-parameters section on a new page, in a fixed order: title, optional
    ''' expert warnings, beam kind and cutting method, profile database version, supports, span,
    ''' opening geometry, masses, paint surfaces and section factors. All values are read from
    ''' MyBeam and written one line at a time through AddLigneNDC.
    ''' </summary>
    Private Sub EditionParametresBase(ByVal MyBeam As Cls_Beam)

        Dim LabSup As String
        Dim Sa As Double

        SautePage()

        AddTitre(1, Bloc("PARAMETERS"))
        ' The two warning lines appear only in expert mode outside batch runs. VB's And evaluates
        ' both operands, which is harmless here because both are plain Booleans.
        If InfoACB.lExpert And Not lBatchACB Then
            AddLigneNDC("\TW1\G" & Bloc("WEXPERT") & "\g")
            AddLigneNDC("\TW1\G" & Bloc("WEXPERT2") & "\g")
        End If

        AddTitre(2, Bloc("GENERAL"))
        ' Types 1 and 8 get the steel heading, a configuration line and a trailing blank line.
        ' Types 5 and 9 get the composite heading with neither of those. Types 2, 3 and 4 print
        ' only the cutting line, and any other Type prints nothing in this block.
        Select Case MyBeam.Type
            Case 1, 8
                AddLigneNDC("\TW2\G" & Bloc("GSTEELB") & "\g")
                SauteLigne()
                AddLigneNDC(TABW2 & Bloc("GCONFIG") & " :\T45" & Bloc("GSTRAIGHTB"))
                ' Only the three listed cutting methods produce a cutting line; any other Decoupe
                ' value leaves it out.
                Select Case MyBeam.Decoupe
                    Case Cls_Beam.Enu_TypeDecoupe.PoutrelleACB
                        AddLigneNDC(TABW2 & Bloc("GCUTTING") & " :\T45\G" & Bloc("GACB") & "\g")
                    Case Cls_Beam.Enu_TypeDecoupe.SmartBeam
                        AddLigneNDC(TABW2 & Bloc("GCUTTING") & " :\T45\G" & Bloc("GSMARTBEAM") & "\g")
                    Case Cls_Beam.Enu_TypeDecoupe.IsolatedWebOpening
                        AddLigneNDC(TABW2 & Bloc("GCUTTING") & " :\T45\GProfile with web openings XX \g")
                End Select
                SauteLigne()
            Case 5, 9
                AddLigneNDC("\TW2\G" & Bloc("GCOMPOSITEB") & "\g")
                Select Case MyBeam.Decoupe
                    Case Cls_Beam.Enu_TypeDecoupe.PoutrelleACB
                        AddLigneNDC(TABW2 & Bloc("GCUTTING") & " :\T45\G" & Bloc("GACB") & "\g")
                    Case Cls_Beam.Enu_TypeDecoupe.SmartBeam
                        AddLigneNDC(TABW2 & Bloc("GCUTTING") & " :\T45\G" & Bloc("GSMARTBEAM") & "\g")
                    Case Cls_Beam.Enu_TypeDecoupe.IsolatedWebOpening
                        AddLigneNDC(TABW2 & Bloc("GCUTTING") & " :\T45\GProfile with web openings XX \g")
                End Select
            Case 2
                AddLigneNDC(TABW2 & Bloc("GCUTTING") & " :\T45\G" & Bloc("GACB") & "\g")
            Case 4
                AddLigneNDC(TABW2 & Bloc("GCUTTING") & " :\T45\G" & Bloc("GACB") & "\g")
            Case 3
                AddLigneNDC(TABW2 & Bloc("GCUTTING") & " :\T45\G" & Bloc("GACB") & "\g")
        End Select
        ' The database version is built as "V", then Year, an underscore and Indice, all taken
        ' from OptionsDataBase.VersionBaseProfiles.
        AddLigneNDC(TABW2 + Bloc("DATABASESV") + " :\T45\GV" + CStr(OptionsDataBase.VersionBaseProfiles.Year) _
         + "_" + CStr(OptionsDataBase.VersionBaseProfiles.Indice) + "\g")
        SauteLigne()
        ' LabSup is set only for the two listed support kinds and is then used as the label text
        ' on the next report line.
        Select Case MyBeam.Support
            Case Cls_Beam.Enu_Supports.BiAppuyee
                LabSup = Bloc("GSINGLESUPPORT")
            Case Cls_Beam.Enu_Supports.Console
                LabSup = Bloc("GCANTILEVER")
        End Select
        AddLigneNDC(TABW2 & Bloc("GENDSUPPORTS") & " :\T45" & LabSup)
        SauteLigne()

        ' The horizontal span PorteeH is printed as L through GetStringInUnit, using the length
        ' unit of the report.
        AddLigneNDC(TABW2 & Bloc("GSPANLENGTH") & " :\T45L = " & GetStringInUnit(MyBeam.PorteeH, Enu_TypeVariable.LongueurNDC, 4, 3, True))

        ' Only type 4 also prints the developed length, taken from LongueurDeveloppee().
        If MyBeam.Type = 4 Then
            AddLigneNDC(TABW2 & Bloc("GCURVEDLENGTH") & " :\T45L\-s\= = " & GetStringInUnit(MyBeam.LongueurDeveloppee(), Enu_TypeVariable.LongueurNDC, 4, 3, True))
        End If

        ' The opening count is always printed, even when it is zero. Everything that follows needs
        ' at least one opening, because it indexes the first and last entries of Ouvertures.
        Dim NbOuvertures As Integer
        NbOuvertures = MyBeam.Ouvertures.Count
        AddLigneNDC(TABW2 & Bloc("GNBCELLS") & " :\T45n = " & Format(NbOuvertures, "0"))
        If MyBeam.Ouvertures.Count > 0 Then
            Dim l1 As Double, lr As Double
            ' End web posts are measured from each beam end to the nearest opening edge: the
            ' centre position minus the radius. For example, with a first xPos of 400 and a
            ' Diametre of 500, l1 = 400 - 250 = 150. With PorteeH = 10000 and a last opening at
            ' xPos 9600 with Diametre 500, lr = 10000 - 9600 - 250 = 150.
            l1 = MyBeam.Ouvertures(0).xPos - MyBeam.Ouvertures(0).Diametre / 2
            lr = MyBeam.PorteeH - MyBeam.Ouvertures(NbOuvertures - 1).xPos - MyBeam.Ouvertures(NbOuvertures - 1).Diametre / 2

            ' Type chooses which geometry lines appear, and types 8, 9 and any others print no
            ' geometry lines here. For types 1 and 5, with e = 600 and a0 = 400, the post width is
            ' w = 200 and the ratio is 600 / 400, printed as 1.500. Because the division is in
            ' Double, a zero Diametre yields Infinity rather than an exception.
            Select Case MyBeam.Type
                Case 1, 5
                    AddLigneNDC(TABW2 + Bloc("GDIACELLS") + " :\T45a\-0\= = " + GetStringInUnit(MyBeam.Diametre, Enu_TypeVariable.DimensionNDC, 4, 1, True))
                    AddLigneNDC(TABW2 & Bloc("GSPACING") & " :\T45e = " & GetStringInUnit(MyBeam.Espacement, Enu_TypeVariable.DimensionNDC, 4, 1, True))
                    AddLigneNDC(TABW2 + Bloc("GWEBPOST") + " :\T45w = e - a\-0\= = " + GetStringInUnit(MyBeam.Espacement - MyBeam.Diametre, Enu_TypeVariable.DimensionNDC, 4, 1, True))
                    AddLigneNDC(TABW2 + Bloc("GWEBSLENDER") + " :\T45\Sa\s = e / a\-0\= = " + Format(MyBeam.Espacement / MyBeam.Diametre, FORMATGAMMA))
                    AddLigneNDC(TABW2 + Bloc("GENDWEBPOST") + " :\T45w\-end,l\= = " + GetStringInUnit(l1, Enu_TypeVariable.DimensionNDC, 4, 1, True) + " \T60w\-end,r\= = " + GetStringInUnit(lr, Enu_TypeVariable.DimensionNDC, 4, 1, True))
                    AddLigneNDC(TABW2 & Bloc("GHEIGHT") & " :\T45H\-t\= = " & GetStringInUnit(MyBeam.HauteurOri, Enu_TypeVariable.DimensionNDC, 4, 1, True))
                Case 2
                    Dim egaux As Boolean
                    ' Only the first and last diameters are compared, with exact Double equality.
                    ' When they are equal the uniform layout is printed. Otherwise the diameter is
                    ' shown as a range from a0,1 to a0,n, where n is the opening count, and the
                    ' post width and ratio lines are left out.
                    egaux = MyBeam.Ouvertures(0).Diametre = MyBeam.Ouvertures(NbOuvertures - 1).Diametre
                    If egaux Then
                        AddLigneNDC(TABW2 + Bloc("GDIACELLS") + " :\T45a\-0\= = " + GetStringInUnit(MyBeam.Diametre, Enu_TypeVariable.DimensionNDC, 4, 1, True))
                        AddLigneNDC(TABW2 & Bloc("GSPACING") & " :\T45e = " & GetStringInUnit(MyBeam.Espacement, Enu_TypeVariable.DimensionNDC, 4, 1, True))
                        AddLigneNDC(TABW2 + Bloc("GWEBPOST") + " :\T45w = e - a\-0\= = " + GetStringInUnit(MyBeam.Espacement - MyBeam.Diametre, Enu_TypeVariable.DimensionNDC, 4, 1, True))
                        AddLigneNDC(TABW2 + Bloc("GWEBSLENDER") + " :\T45\Sa\s = e / a\-0\= = " + Format(MyBeam.Espacement / MyBeam.Diametre, FORMATGAMMA))
                    Else
                        AddLigneNDC(TABW2 + Bloc("GDIACELLS") + " :\T45" + Bloc("GFROM") + " a\-0,1\= = " + GetStringInUnit(MyBeam.Ouvertures(0).Diametre, Enu_TypeVariable.DimensionNDC, 4, 1, True) + " " & Bloc("GTO") & " a\-0," & Format(NbOuvertures, "0") & "\= = " + GetStringInUnit(MyBeam.Ouvertures(NbOuvertures - 1).Diametre, Enu_TypeVariable.DimensionNDC, 4, 1, True))
                        AddLigneNDC(TABW2 & Bloc("GSPACING") & " :\T45e = " & GetStringInUnit(MyBeam.Espacement, Enu_TypeVariable.DimensionNDC, 4, 1, True))
                    End If
                    AddLigneNDC(TABW2 + Bloc("GENDWEBPOST") + " :\T45w\-end,l\= = " + GetStringInUnit(l1, Enu_TypeVariable.DimensionNDC, 4, 1, True) + " \T60w\-end,r\= = " + GetStringInUnit(lr, Enu_TypeVariable.DimensionNDC, 4, 1, True))
                    ' For this type, HauteurOri is the height at the left end and HauteurExt the
                    ' height at the right end.
                    AddLigneNDC(TABW2 + Bloc("GHEIGHTS") + " :\T45H\-t,l\= = " + GetStringInUnit(MyBeam.HauteurOri, Enu_TypeVariable.DimensionNDC, 4, 1, True) + " \T60H\-t,r\= = " + GetStringInUnit(MyBeam.HauteurExt, Enu_TypeVariable.DimensionNDC, 4, 1, True))
                    ' The height change Δ = HauteurExt - HauteurOri over PorteeH is split between
                    ' the flanges according to which one stays horizontal. With a horizontal
                    ' neutral axis, each flange takes half the change. For example, Δ = 200 and
                    ' PorteeH = 10000 give top = atan(0.01) = 0.573°, bottom = -0.573° and mid =
                    ' 0°. Any other ConfigurationHV value prints no angle lines.
                    Select Case MyBeam.ConfigurationHV
                        Case Cls_Beam.Enu_ConfigurationHVariable.AxeNeutreHorinzontal
                            Sa = Math.Atan((MyBeam.HauteurExt - MyBeam.HauteurOri) / 2 / MyBeam.PorteeH) * 180 / Math.PI
                            AddLigneNDC(TABW2 & Bloc("GANGLETOP") & " :\T45\Sb\s\-top\= = " & Format(Sa, FORMATGAMMA) & "°")
                            AddLigneNDC(TABW2 & Bloc("GANGLEBOT") & " :\T45\Sb\s\-bot\= = " & Format(-Sa, FORMATGAMMA) & "°")
                            AddLigneNDC(TABW2 & Bloc("GANGLEMID") & " :\T45\Sb\s = 0°")
                        ' With the bottom flange horizontal, the top flange carries the whole
                        ' change and the mid-line half of it. With the same numbers, top =
                        ' atan(0.02) = 1.146° and mid = 0.573°.
                        Case Cls_Beam.Enu_ConfigurationHVariable.SemelleInfHorizontale
                            Sa = Math.Atan((MyBeam.HauteurExt - MyBeam.HauteurOri) / MyBeam.PorteeH) * 180 / Math.PI
                            AddLigneNDC(TABW2 & Bloc("GANGLETOP") & " :\T45\Sb\s\-top\= = " & Format(Sa, FORMATGAMMA) & "°")
                            Sa = Math.Atan((MyBeam.HauteurExt - MyBeam.HauteurOri) / 2 / MyBeam.PorteeH) * 180 / Math.PI
                            AddLigneNDC(TABW2 & Bloc("GANGLEMID") & " :\T45\Sb\s = " & Format(Sa, FORMATGAMMA) & "°")
                        ' With the top flange horizontal, the signs are reversed and the bottom
                        ' flange takes the whole change. With the same numbers, bottom = -1.146°
                        ' and mid = -0.573°.
                        Case Cls_Beam.Enu_ConfigurationHVariable.SemelleSupHorizontale
                            Sa = Math.Atan(-(MyBeam.HauteurExt - MyBeam.HauteurOri) / MyBeam.PorteeH) * 180 / Math.PI
                            AddLigneNDC(TABW2 & Bloc("GANGLEBOT") & " :\T45\Sb\s\-bot\= = " & Format(Sa, FORMATGAMMA) & "°")
                            Sa = Math.Atan(-(MyBeam.HauteurExt - MyBeam.HauteurOri) / 2 / MyBeam.PorteeH) * 180 / Math.PI
                            AddLigneNDC(TABW2 & Bloc("GANGLEMID") & " :\T45\Sb\s = " & Format(Sa, FORMATGAMMA) & "°")
                    End Select
                Case 3
                    Dim egaux As Boolean
                    ' For type 3, an unequal range runs from the first opening to the one at index
                    ' (n + 1) \ 2 - 1. For example, 10 openings give the label a0,5 and the
                    ' diameter of the opening at index 4.
                    egaux = MyBeam.Ouvertures(0).Diametre = MyBeam.Ouvertures(NbOuvertures - 1).Diametre
                    If egaux Then
                        AddLigneNDC(TABW2 + Bloc("GDIACELLS") + " :\T45a\-0\= = " + GetStringInUnit(MyBeam.Diametre, Enu_TypeVariable.DimensionNDC, 4, 1, True))
                        AddLigneNDC(TABW2 & Bloc("GSPACING") & " :\T45e = " & GetStringInUnit(MyBeam.Espacement, Enu_TypeVariable.DimensionNDC, 4, 1, True))
                        AddLigneNDC(TABW2 + Bloc("GWEBPOST") + " :\T45w = e - a\-0\= = " + GetStringInUnit(MyBeam.Espacement - MyBeam.Diametre, Enu_TypeVariable.DimensionNDC, 4, 1, True))
                        AddLigneNDC(TABW2 + Bloc("GWEBSLENDER") + " :\T45\Sa\s = e / a\-0\= = " + Format(MyBeam.Espacement / MyBeam.Diametre, FORMATGAMMA))
                    Else
                        AddLigneNDC(TABW2 + Bloc("GDIACELLS") + " :\T45" + Bloc("GFROM") + " a\-0,1\= = " + GetStringInUnit(MyBeam.Ouvertures(0).Diametre, Enu_TypeVariable.DimensionNDC, 4, 1, True) + " " & Bloc("GTO") & " a\-0," & Format(NbOuvertures / 2, "0") & "\= = " + GetStringInUnit(MyBeam.Ouvertures((NbOuvertures + 1) \ 2 - 1).Diametre, Enu_TypeVariable.DimensionNDC, 4, 1, True))
                        AddLigneNDC(TABW2 & Bloc("GSPACING") & " :\T45e = " & GetStringInUnit(MyBeam.Espacement, Enu_TypeVariable.DimensionNDC, 4, 1, True))
                    End If
                    AddLigneNDC(TABW2 + Bloc("GENDWEBPOST") + " :\T45w\-end,l\= = " + GetStringInUnit(l1, Enu_TypeVariable.DimensionNDC, 4, 1, True) + " \T60w\-end,r\= = " + GetStringInUnit(lr, Enu_TypeVariable.DimensionNDC, 4, 1, True))
                    ' For this type, HauteurOri is the height at the ends and HauteurExt the
                    ' height at mid-span.
                    AddLigneNDC(TABW2 + Bloc("GHEIGHTS") + " :\T45H\-t,end\= = " + GetStringInUnit(MyBeam.HauteurOri, Enu_TypeVariable.DimensionNDC, 4, 1, True) + " \T60H\-t,mid\= = " + GetStringInUnit(MyBeam.HauteurExt, Enu_TypeVariable.DimensionNDC, 4, 1, True))

                    ' The height changes over half the span, so the top slope is atan(Δ / (PorteeH
                    ' / 2)) and the mid-line slope atan(Δ / PorteeH). Both are printed as absolute
                    ' values with +/- because the two halves mirror each other. For example, Δ =
                    ' 200 and PorteeH = 10000 give 2.291° and 1.146°.
                    Sa = Math.Atan((MyBeam.HauteurExt - MyBeam.HauteurOri) / (MyBeam.PorteeH / 2)) * 180 / Math.PI
                    AddLigneNDC(TABW2 & Bloc("GANGLETOP") & " :\T45\Sb\s\-top\= = +/- " & Format(Math.Abs(Sa), FORMATGAMMA) & "°")
                    Sa = Math.Atan((MyBeam.HauteurExt - MyBeam.HauteurOri) / MyBeam.PorteeH) * 180 / Math.PI
                    AddLigneNDC(TABW2 & Bloc("GANGLEMID") & " :\T45\Sb\s =  +/- " & Format(Math.Abs(Sa), FORMATGAMMA) & "°")
                Case 4
                    AddLigneNDC(TABW2 + Bloc("GDIACELLS") + " :\T45a\-0\= = " + GetStringInUnit(MyBeam.Diametre, Enu_TypeVariable.DimensionNDC, 4, 1, True))
                    AddLigneNDC(TABW2 & Bloc("GSPACING") & " :\T45e = " & GetStringInUnit(MyBeam.Espacement, Enu_TypeVariable.DimensionNDC, 4, 1, True))
                    AddLigneNDC(TABW2 + Bloc("GWEBPOST") + " :\T45w = e - a\-0\= = " + GetStringInUnit(MyBeam.Espacement - MyBeam.Diametre, Enu_TypeVariable.DimensionNDC, 4, 1, True))
                    AddLigneNDC(TABW2 + Bloc("GWEBSLENDER") + " :\T45\Sa\s = e / a\-0\= = " + Format(MyBeam.Espacement / MyBeam.Diametre, FORMATGAMMA))
                    Dim Rcour As Double
                    Rcour = MyBeam.RayCourbe

                    Dim alf As Double
                    alf = MyBeam.AnglePoutreCourbe

                    Dim l2 As Double, lr2 As Double
                    ' End posts of the curved beam are taken as arc lengths, Rcour times (alf / 2
                    ' ± the end opening's xPos), less half of MyBeam.Diametre. This means xPos is
                    ' added directly to the half angle here. For example, Rcour = 50000, alf =
                    ' 0.2, a first xPos of -0.095 and Diametre = 400 give 50000 × 0.005 - 200 =
                    ' 50.
                    l2 = Rcour * (alf / 2 + MyBeam.Ouvertures(0).xPos) - MyBeam.Diametre / 2
                    lr2 = Rcour * (alf / 2 - MyBeam.Ouvertures(MyBeam.Ouvertures.Count - 1).xPos) - MyBeam.Diametre / 2
                    AddLigneNDC(TABW2 + Bloc("GENDWEBPOST") + " :\T45w\-end,l\= = " + GetStringInUnit(l2, Enu_TypeVariable.DimensionNDC, 4, 1, True) + " \T60w\-end,r\= = " + GetStringInUnit(lr2, Enu_TypeVariable.DimensionNDC, 4, 1, True))
                    AddLigneNDC(TABW2 & Bloc("GHEIGHT") & " :\T45H\-t\= = " & GetStringInUnit(MyBeam.HauteurOri, Enu_TypeVariable.DimensionNDC, 4, 1, True))
                    SauteLigne()
                    Dim FyMin As Double, FyMax As Double
                    ' LimitesFy fills FyMin and FyMax. Only FyMax is passed to
                    ' RayonMinimalCourbure, together with the bottom tee height, the opening
                    ' diameter and the bottom section.
                    MyBeam.LimitesFy(FyMin, FyMax)
                    Dim Rmin As Double
                    Rmin = RayonMinimalCourbure(MyBeam.HMembInfOri, MyBeam.Diametre, FyMax, MyBeam.SectionInf)
                    AddLigneNDC(TABW2 & Bloc("GRADIUS") & " :\T45R = " & GetStringInUnit(Rcour, Enu_TypeVariable.LongueurNDC, 4, 1, True))
                    AddLigneNDC(TABW2 & Bloc("GMINRADIUS") & " :\T45R\-min\= = " & GetStringInUnit(Rmin, Enu_TypeVariable.LongueurNDC, 4, 1, True))
                    ' The 0.00001 margin keeps a radius equal to Rmin, apart from rounding, from
                    ' triggering the out-of-scope warning.
                    If Rcour < Rmin - 0.00001 Then
                        AddLigneNDC("\TW2\G" & Bloc("WARNINGR") & " :\T45R < R\-min\= : " & Bloc("ROUTOFSCOPE") & "\g")
                    End If
            End Select
        End If
        SauteLigne()

        Dim Mass As Double
        Dim surf As Double
        Dim surfP As Double
        Dim Volume As Double
        Dim VolM As Double
        Dim VolP As Double

        ' Type chooses the mass lines. For composite types 5 and 9, the slab and deck masses are
        ' lineic masses over the width LargeurSurfacicLoad times PorteeH. The deck line appears
        ' only for DalleAvecBac, but MassD is always added to the total. For example, masses of
        ' 800, 3000 and 100 print a total of 3900 kg.
        Select Case MyBeam.Type
            Case 5, 9
                Dim LL2 As Double, Lsd As Double, MassP As Double, MassD As Double
                LL2 = MyBeam.LargeurSurfacicLoad
                Mass = MyBeam.MasseAcierPP
                MassP = MyBeam.Dalle.GetMasseLineic(LL2) * MyBeam.PorteeH
                MassD = MyBeam.PorteeH * MyBeam.Dalle.GetMasseLineicBac(LL2)
                AddLigneNDC(TABW2 + Bloc("GMASSSTEEL") + " :\T45m = " + Format(Mass, "0.") & " kg")
                AddLigneNDC(TABW2 + Bloc("GMASSSLAB") + " :\T45m = " + Format(MassP, "0.") & " kg \T60(" & Bloc("GSLABWIDTH") & " = " + GetStringInUnit(MyBeam.LargeurSurfacicLoad, Enu_TypeVariable.LongueurNDC, 4, 3, True) + ")")
                If MyBeam.Dalle.dType = cls_Dalle.Enu_TypeDalle.DalleAvecBac Then AddLigneNDC(TABW2 + Bloc("GMASSDECK") + " :\T45m = " + Format(MassD, "0.") & " kg")
                AddLigneNDC(TABW2 + Bloc("GMASSTOTAL") + " :\T45m = " + Format(Mass + MassP + MassD, "0.") & " kg")
            ' Type 8 prints gross and net steel mass, and stiffener mass only when it is above
            ' zero. Mass is then reset to the gross MasseAcierPP, so the volume below is based on
            ' gross steel rather than on the last value printed.
            Case 8
                Mass = MyBeam.MasseAcierPP()
                AddLigneNDC(TABW2 + Bloc("GMASS") + " :\T45m = " + Format(Mass, "0.") & " kg (" & Bloc("GMASSGROSS") & ")")
                Mass = (MyBeam.MasseAcierNette())
                AddLigneNDC(TABW2 + Bloc("GMASSNET") + " :\T45m = " + Format(Mass, "0.") & " kg (" & Bloc("GMASSINC") & ")")
                Mass = (MyBeam.MasseRaidisseursLWO())
                If Mass > 0 Then AddLigneNDC(TABW2 + Bloc("GMASSRAID") + " :\T45m = " + Format(Mass, "0.") & " kg ")
                Mass = MyBeam.MasseAcierPP
            Case Else
                Mass = MyBeam.MasseAcierPP
                AddLigneNDC(TABW2 + Bloc("GMASS") + " :\T45m = " + Format(Mass, "0.") & " kg")
        End Select

        ' Volume comes from the steel mass alone, because for composite beams the slab and deck
        ' masses are kept in separate variables. A zero Mass gives a zero Volume, and the Double
        ' divisions below then yield Infinity.
        Volume = Mass / CType(RHOACIER, Double)
        ' SurfacePeinture fills surf, the full paint surface, and surfP. The partial surface S' is
        ' surf - surfP.
        Call mod_Outils.SurfacePeinture(MyBeam, surf, surfP)
        AddLigneNDC(TABW2 + Bloc("GSPAINT") + " :\T45S = " + Format(surf, "0.00") & " m\+2\=")
        AddLigneNDC(TABW2 + Bloc("GPARTIALSPAINT") + " :\T45S' = " + Format(surf - surfP, "0.00") & " m\+2\=")
        SauteLigne()
        ' Section factors are paint surface per unit volume. For example, surf = 30 with Volume =
        ' 0.1 gives M = 300.00.
        VolM = surf / Volume
        VolP = (surf - surfP) / Volume
        AddLigneNDC(TABW2 + Bloc("GSMASSIV") + " :\T45M = " + Format(VolM, "0.00") & " m\+-1\=")
        AddLigneNDC(TABW2 + Bloc("GSMASSIVP") + " :\T45M' = " + Format(VolP, "0.00") & " m\+-1\=")
        SauteLigne()
    End Sub


    ''' <summary>
    ''' Selects the coefficient section. Only IsolatedWebOpening goes to the LWO routine; every
    ''' other cutting method, including any value not named in the enumeration, goes to the cellular
    ''' routine.
    ''' </summary>
    Private Sub EditionCoefficientsPoutre(ByVal mybeam As cls_beam)
        Select Case mybeam.Decoupe
            Case Cls_Beam.Enu_TypeDecoupe.IsolatedWebOpening
                EditionCoefficientsPoutreLWO(mybeam)
            Case Else
                EditionCoefficientsPoutreCellular(mybeam)
        End Select

    End Sub


    Private Sub EditionCoefficientsPoutreLWO(ByVal MyBeam As Cls_Beam)
        AddLigneNDC("\TW2Limites du modèle à compléter pour les poutres à ouvertures d'âme XXXX")
    End Sub

End Module
