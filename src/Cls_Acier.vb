Imports System.Math
Imports LorlaZo.Mod_Declarations
Imports LorlaZo.Mod_Outils

Public Class Cls_Acier

    ''' <summary>
    ''' Selects which strength table LimiteFu and LimiteFy read for a grade and thickness.
    ''' </summary>
    Public Enum Enu_NormeAcier
        EN10025 = 0
        EN1993_1_1 = 1
    End Enum

    ''' <summary>
    ''' Grade names offered by the class; the parameterless constructor takes the first entry, so a
    ''' new instance starts as S235.
    ''' </summary>
    Public Shared ListeNuance As String() = {"S235", "S275", "S355", "S460"}

    Public Nuance As String
    ''' <summary>
    ''' When True, LimiteFy, LimiteFu and BetaWGorge work from the stored Fy and Fu instead of the
    ''' grade tables, and SaveInLines writes those values in place of the grade name.
    ''' </summary>
    Public lFyImpose As Boolean = False
    ''' <summary>
    ''' Fy and Fu are only read while lFyImpose is True; otherwise the tables decide, so these
    ''' defaults do not follow Nuance.
    ''' </summary>
    Public Fy As Double = 235
    Public Fu As Double = 360
    ''' <summary>
    ''' In LimiteFy this flag is checked after lFyImpose but before the standard, so it overrides
    ''' Norme; LimiteFu does not read it.
    ''' </summary>
    Public lHiStar As Boolean = False
    Public Rho As Double = RHOACIER

    ''' <summary>
    ''' Only Nuance is set here; every other field keeps its declared default.
    ''' </summary>
    Public Sub New()
        Nuance = ListeNuance(0)
    End Sub

    ''' <summary>
    ''' Nuance is stored as given, without checking it against ListeNuance; a name that no Select
    ''' Case matches makes the table lookups return 0.
    ''' </summary>
    Public Sub New(ByVal Nuance As String)
        Me.Nuance = Nuance
        lFyImpose = False
        lHiStar = False
    End Sub

    ''' <summary>
    ''' Appends a block to the caller's list: a BLOCK header, then either one or three indented key
    ''' lines, then an empty line.
    ''' </summary>
    Public Sub SaveInLines(ByRef Lines As List(Of String), ByVal BlocName As String)
        Dim F1 = "0.0000"

        Lines.Add("BLOCK " & BlocName)

        ' An imposed block records Fy and Fu with four decimal places and omits both the grade and
        ' the HISTAR marker.
        If lFyImpose Then
            Lines.Add("   FyIsImposed")
            Lines.Add("   Fy        = " & Format(Fy, F1))
            Lines.Add("   Fu        = " & Format(Fu, F1))
        Else
            ' The HISTAR suffix goes on the same line as the grade rather than under a key of its
            ' own.
            If lHiStar Then
                Lines.Add("   Grade     = " & Nuance & " HISTAR")
            Else
                Lines.Add("   Grade     = " & Nuance)
            End If
        End If
        ' An empty line ends each block in the list.
        Lines.Add("")

    End Sub

    ''' <summary>
    ''' Copies every field, Rho included, so this instance ends up with the same settings as
    ''' MyAcier.
    ''' </summary>
    Public Sub TransfertFrom(ByRef MyAcier As Cls_Acier)
        Fy = MyAcier.Fy
        Fu = MyAcier.Fu
        lFyImpose = MyAcier.lFyImpose
        lHiStar = MyAcier.lHiStar
        Nuance = MyAcier.Nuance
        Rho = MyAcier.Rho
    End Sub

    ''' <summary>
    ''' Change-tracking copy: lModif is only ever set to True, never reset, so a caller can pass the
    ''' same flag through several transfers and test it once at the end.
    ''' </summary>
    Public Sub TransfertFrom(ByRef MyAcier As Cls_Acier, ByRef lModif As Boolean)

        ' The comparisons run before the assignments so they see this instance's old values; Rho
        ' is neither compared nor copied by this overload.
        If Fy <> MyAcier.Fy Then lModif = True
        If Fu <> MyAcier.Fu Then lModif = True
        If lFyImpose <> MyAcier.lFyImpose Then lModif = True
        If lHiStar <> MyAcier.lHiStar Then lModif = True
        If Nuance <> MyAcier.Nuance Then lModif = True

        Fy = MyAcier.Fy
        Fu = MyAcier.Fu
        lFyImpose = MyAcier.lFyImpose
        lHiStar = MyAcier.lHiStar
        Nuance = MyAcier.Nuance
    End Sub

    ''' <summary>
    ''' Returns the imposed Fu, or the table value for the standard, grade and thickness; a grade
    ''' that no case matches leaves the result at 0.
    ''' </summary>
    Public Function LimiteFu(ByVal Norme As Enu_NormeAcier, ByVal Epaisseur As Double) As Double
        Dim lRes As Double
        Dim Eps As Double = 0.000001

        If lFyImpose Then
            lRes = Fu
        Else

            Select Case Norme

                Case Enu_NormeAcier.EN10025
                    Select Case Nuance
                        Case "S235"
                            ' The tolerance lets a thickness up to 0.1 plus 0.000001 count as the
                            ' lower band, so S235 at 0.1000005 gives 360 and at 0.11 gives 350.
                            If Epaisseur - 0.1 <= Eps Then
                                lRes = 360
                            Else
                                lRes = 350
                            End If
                        Case "S275"
                            If Epaisseur - 0.1 <= Eps Then
                                lRes = 410
                            Else
                                lRes = 400
                            End If
                        Case "S355"
                            If Epaisseur - 0.1 <= Eps Then
                                lRes = 470
                            Else
                                lRes = 450
                            End If
                        Case "S460"
                            ' S460 is the only grade with several bands under EN10025. The bands
                            ' are read top-down and the first limit the thickness does not exceed
                            ' wins, so 0.07 fails 0.04 and 0.063 and gets 510.
                            If Epaisseur - 0.04 <= Eps Then
                                lRes = 540
                            ElseIf Epaisseur - 0.063 <= Eps Then
                                lRes = 530
                            ElseIf Epaisseur - 0.08 <= Eps Then
                                lRes = 510
                            ElseIf Epaisseur - 0.1 <= Eps Then
                                lRes = 500
                            Else
                                lRes = 490
                            End If
                    End Select

                ' Under this standard S235 has one value for every thickness, while the other
                ' grades split at 0.04.
                Case Enu_NormeAcier.EN1993_1_1
                    Select Case Nuance
                        Case "S235"
                            lRes = 360
                        Case "S275"
                            If Epaisseur - 0.04 <= Eps Then
                                lRes = 430
                            Else
                                lRes = 410
                            End If
                        Case "S355"
                            If Epaisseur - 0.04 <= Eps Then
                                lRes = 510
                            Else
                                lRes = 470
                            End If
                        Case "S460"
                            If Epaisseur - 0.04 <= Eps Then
                                lRes = 540
                            Else
                                lRes = 530
                            End If
                    End Select

            End Select
        End If


        Return lRes
    End Function

    ''' <summary>
    ''' The priority is imposed Fy, then the HiStar values, then the chosen standard's table; grades
    ''' or thicknesses outside the tables leave the result at 0.
    ''' </summary>
    Public Function LimiteFy(ByVal Norme As Enu_NormeAcier, ByVal Epaisseur As Double) As Double
        Dim lRes As Double

        Dim Eps As Double = 0.00001

        ' The tolerance is subtracted once here and the reduced value is passed to both helpers,
        ' so a thickness of 0.040005 becomes 0.039995 and falls in the 0.04 band.
        Dim Epais As Double = Epaisseur - Eps

        If lFyImpose Then
            lRes = Fy
        ElseIf lHiStar Then
            Select Case Nuance
                Case "S355"
                    lRes = 355
                Case "S460"
                    If Epais <= 0.063 Then
                        lRes = 460
                    Else
                        lRes = 450
                    End If
            End Select
        Else

            Select Case Norme

                Case Enu_NormeAcier.EN10025
                    lRes = LimiteFyEN10025(Epais)

                Case Enu_NormeAcier.EN1993_1_1
                    lRes = LimiteFyEN1993(Epais)

            End Select
        End If


        Return lRes
    End Function

    ''' <summary>
    ''' Receives the already reduced thickness from LimiteFy. Up to 0.08 it uses its own two bands;
    ''' for example S355 gives 355 up to 0.04 and 335 up to 0.08.
    ''' </summary>
    Private Function LimiteFyEN1993(ByVal Epaisseur As Double) As Double
        Dim lRes As Double

        ' Beyond 0.08 the EN10025 table is reused, so S355 at 0.09 returns 315.
        If Epaisseur > 0.08 Then

            lRes = LimiteFyEN10025(Epaisseur)

        Else

            Select Case Nuance
                Case "S235"
                    If Epaisseur <= 0.04 Then
                        lRes = 235
                    ElseIf Epaisseur <= 0.08 Then
                        lRes = 215
                    End If
                Case "S275"
                    If Epaisseur <= 0.04 Then
                        lRes = 275
                    ElseIf Epaisseur <= 0.08 Then
                        lRes = 255
                    End If
                Case "S355"
                    If Epaisseur <= 0.04 Then
                        lRes = 355
                    ElseIf Epaisseur <= 0.08 Then
                        lRes = 335
                    End If
                Case "S460"
                    If Epaisseur <= 0.04 Then
                        lRes = 460
                    ElseIf Epaisseur <= 0.08 Then
                        lRes = 430
                    End If
            End Select
        End If

        Return lRes
    End Function

    ''' <summary>
    ''' Each grade has six thickness bands reaching up to 0.15; a thickness above 0.15 matches no
    ''' branch and the result stays 0.
    ''' </summary>
    Private Function LimiteFyEN10025(ByVal Epaisseur As Double) As Double
        Dim lRes As Double

        Select Case Nuance
            Case "S235"
                If Epaisseur <= 0.016 Then
                    lRes = 235
                ElseIf Epaisseur <= 0.04 Then
                    lRes = 225
                ElseIf Epaisseur <= 0.063 Then
                    lRes = 215
                ElseIf Epaisseur <= 0.08 Then
                    lRes = 215
                ElseIf Epaisseur <= 0.1 Then
                    lRes = 215
                ElseIf Epaisseur <= 0.15 Then
                    lRes = 195
                End If
            Case "S275"
                If Epaisseur <= 0.016 Then
                    lRes = 275
                ElseIf Epaisseur <= 0.04 Then
                    lRes = 265
                ElseIf Epaisseur <= 0.063 Then
                    lRes = 255
                ElseIf Epaisseur <= 0.08 Then
                    lRes = 245
                ElseIf Epaisseur <= 0.1 Then
                    lRes = 235
                ElseIf Epaisseur <= 0.15 Then
                    lRes = 225
                End If
            Case "S355"
                If Epaisseur <= 0.016 Then
                    lRes = 355
                ElseIf Epaisseur <= 0.04 Then
                    lRes = 345
                ElseIf Epaisseur <= 0.063 Then
                    lRes = 335
                ElseIf Epaisseur <= 0.08 Then
                    lRes = 325
                ElseIf Epaisseur <= 0.1 Then
                    lRes = 315
                ElseIf Epaisseur <= 0.15 Then
                    lRes = 295
                End If
            Case "S460"
                If Epaisseur <= 0.016 Then
                    lRes = 460
                ElseIf Epaisseur <= 0.04 Then
                    lRes = 440
                ElseIf Epaisseur <= 0.063 Then
                    lRes = 430
                ElseIf Epaisseur <= 0.08 Then
                    lRes = 410
                ElseIf Epaisseur <= 0.1 Then
                    lRes = 400
                ElseIf Epaisseur <= 0.15 Then
                    lRes = 385
                End If
        End Select

        Return lRes
    End Function


    ''' <summary>
    ''' With imposed strengths the factor is derived from Fu; otherwise it comes from the grade
    ''' name, and here the grade cases also include S420, which ListeNuance does not list.
    ''' </summary>
    Public ReadOnly Property BetaWGorge() As Double
        Get
            Dim eps As Double = 0.001
            Dim lRes As Double

            If lFyImpose Then
                ' Any Fu up to 360 plus 0.001 gives 0.8. The chain then brackets Fu between 360,
                ' 410, 470 and 520, and returns the exact anchor value when Fu lies within 0.001
                ' of one.
                If Fu - 360 < eps Then
                    lRes = 0.8
                ElseIf Fu - 410 < -eps Then
                    ' Between anchors the bracketing pair is passed to InterpoleLineaire; for
                    ' example, Fu = 440 sends 0.85, 0.9, 410, 470 and 440.
                    lRes = InterpoleLineaire(0.8, 0.85, 360, 410, Fu)
                ElseIf Fu - 410 < eps Then
                    lRes = 0.85
                ElseIf Fu - 470 < -eps Then
                    lRes = InterpoleLineaire(0.85, 0.9, 410, 470, Fu)
                ElseIf Fu - 470 < eps Then
                    lRes = 0.9
                ElseIf Fu - 520 < -eps Then
                    lRes = InterpoleLineaire(0.9, 1, 470, 520, Fu)
                Else
                    ' Any Fu from 520 minus 0.001 upward gives 1.
                    lRes = 1
                End If
            Else

                Select Case Nuance
                    Case "S235"
                        lRes = 0.8
                    Case "S275"
                        lRes = 0.85
                    Case "S355"
                        lRes = 0.9
                    Case "S420"
                        lRes = 1.0
                    Case "S460"
                        lRes = 1.0
                End Select
            End If

            Return lRes
        End Get
    End Property

    ''' <summary>
    ''' Fills the caller's Fu and BetaW from the grade; the parameter Fu shadows the field, so the
    ''' field is never written here.
    ''' </summary>
    Public Sub ParametresFuBetaW(ByRef Fu As Double, ByRef BetaW As Double)
        ' With imposed strengths, or with an unlisted grade, both arguments are left exactly as
        ' the caller passed them.
        If lFyImpose = False Then
            Select Case Nuance
                Case "S235"
                    Fu = 360
                    BetaW = 0.8
                Case "S275"
                    Fu = 410
                    BetaW = 0.85
                Case "S355"
                    Fu = 470
                    BetaW = 0.9
                Case "S420"
                    Fu = 520
                    BetaW = 1.0
                Case "S460"
                    Fu = 540
                    BetaW = 1.0
            End Select
        End If
    End Sub

End Class
