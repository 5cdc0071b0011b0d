Imports LorlaZo.Mod_OutilsGraph
Imports System.Drawing


Public Class Cls_Connecteur
    ''' <summary>
    ''' Chooses which fields matter: welded studs use the diameters, head height, fy and fu, while
    ''' the other kind uses the four PHiltiRd values.
    ''' </summary>
    Enum enu_TypeGoujons
        GoujonSoude = 0
        ConnecteurHILTI = 1
    End Enum

    Public Htot As Double
    Public PhiTige As Double
    Public PhiTete As Double
    Public HTete As Double
    Public Etiquette As String
    Public fy As Double
    Public fu As Double
    ''' <summary>
    ''' Always four entries, indexes 0 to 3, which is the range both constructors and both transfers
    ''' use.
    ''' </summary>
    Public PHiltiRd() As Double = New Double(3) {}
    Public Type As enu_TypeGoujons = enu_TypeGoujons.GoujonSoude
    Public lCustom As Boolean = False

    ''' <summary>
    ''' Builds the non-stud kind from four resistance values and zeroes the stud fields, which this
    ''' class reads only for welded studs.
    ''' </summary>
    Public Sub New(ByVal Etiquette As String, ByVal Htot As Double, ByVal PRd1 As Double, ByVal PRd2 As Double, ByVal PRd3 As Double, ByVal PRd4 As Double)
        MyBase.New()
        Me.Etiquette = Etiquette
        Me.Htot = Htot
        Me.HTete = 0
        Me.PhiTete = 0
        Me.PhiTige = 0
        Me.fu = 0
        Me.fy = 0
        Me.PHiltiRd(0) = PRd1
        Me.PHiltiRd(1) = PRd2
        Me.PHiltiRd(2) = PRd3
        Me.PHiltiRd(3) = PRd4
        Me.Type = enu_TypeGoujons.ConnecteurHILTI
    End Sub

    ''' <summary>
    ''' Builds a welded stud, leaving the four PHiltiRd entries at zero.
    ''' </summary>
    Public Sub New(ByVal Etiquette As String, ByVal Htot As Double, ByVal PhiTige As Double, ByVal PhiTete As Double, ByVal HTete As Double, ByVal fy As Double, ByVal fu As Double)
        MyBase.New()
        Me.Etiquette = Etiquette
        Me.Htot = Htot
        Me.HTete = HTete
        Me.PhiTete = PhiTete
        Me.PhiTige = PhiTige
        Me.fu = fu
        Me.fy = fy
        Me.Type = Cls_Connecteur.enu_TypeGoujons.GoujonSoude
    End Sub

    ''' <summary>
    ''' The default welded stud is 0.12 tall, with a head 0.02 high and 0.018 wide on a 0.012 shank.
    ''' </summary>
    Public Sub New()
        MyBase.New()
        Me.Etiquette = ""
        Me.Htot = 0.12
        Me.HTete = 0.02
        Me.PhiTete = 0.018
        Me.PhiTige = 0.012
        Me.fu = 400
        Me.fy = 330
        Me.Type = Cls_Connecteur.enu_TypeGoujons.GoujonSoude
    End Sub

    ''' <summary>
    ''' Draws the profile centred at half of Dimension with its base at height 0, filled in
    ''' goldenrod.
    ''' </summary>
    Public Sub DrawStyle(ByVal MyGr As Graphics, ByVal Dimension As Double, ByRef ParAff As strAffichage)
        Dim MypenBlack2 As New SolidBrush(Color.Goldenrod)
        Dim DIvTemp As Double
        Dim L1 As Single
        Dim NPts As Integer

        Dim tabX() As Single
        Dim tabY() As Single

        DIvTemp = Dimension / 2

        If Type = enu_TypeGoujons.GoujonSoude Then

            ' The shank runs from the base up to the underside of the head. For the default stud
            ' and a Dimension of 0.1, x goes from 0.044 to 0.056 and y from 0 to 0.10.
            AddRectanglePlein(MyGr, MypenBlack2, Pens.Black, DIvTemp - PhiTige / 2, 0, DIvTemp + PhiTige / 2, Htot - HTete, ParAff, True, True)

            ' The head sits on top of the shank; with the same values, x goes from 0.041 to 0.059
            ' and y from 0.10 to 0.12.
            AddRectanglePlein(MyGr, MypenBlack2, Pens.Black, DIvTemp + PhiTete / 2, Htot, DIvTemp - PhiTete / 2, Htot - HTete, ParAff, True, True)


        Else

            Dim m_TxtHauteur As Single
            m_TxtHauteur = 0.005F

            L1 = 0.05F

            NPts = 7

            ReDim tabX(NPts - 1)
            ReDim tabY(NPts - 1)

            ' A seven-point outline, shifted left by 0.005 overall: a base 0.05 long and 0.005
            ' thick, then a shoulder, then an edge up to Htot. With Htot at 0.1, point 3 lies
            ' 0.015 right of centre at height 0.01.
            tabX(0) = DIvTemp - m_TxtHauteur
            tabY(0) = 0
            tabX(1) = DIvTemp + L1 - m_TxtHauteur
            tabY(1) = 0
            tabX(2) = DIvTemp + L1 - m_TxtHauteur
            tabY(2) = 0.005F
            tabX(3) = DIvTemp + Math.Max(0.02F, Me.Htot / 10) - m_TxtHauteur
            tabY(3) = Me.Htot / 10
            tabX(4) = DIvTemp + Me.Htot / 10 - m_TxtHauteur
            tabY(4) = Math.Max(Me.Htot / 10, 0.022F)
            tabX(5) = DIvTemp + 0.005F - m_TxtHauteur
            tabY(5) = Htot


            tabX(6) = DIvTemp - m_TxtHauteur
            tabY(6) = Htot

            RemplirZone(MyGr, MypenBlack2, tabX, tabY, NPts, ParAff, True)

        End If

        ' Only the brush made here is disposed, because Pens.Black is a shared pen.
        MypenBlack2.Dispose()

    End Sub

    ''' <summary>
    ''' Copies only the source type's own fields, so the other type's fields keep their old values.
    ''' </summary>
    Public Sub TransfertFrom(ByVal MyStud As Cls_Connecteur)
        Dim Cpt As Integer

        Me.Type = MyStud.Type

        Me.Htot = MyStud.Htot
        Me.Etiquette = MyStud.Etiquette

        Select Case MyStud.Type
            Case enu_TypeGoujons.ConnecteurHILTI

                For Cpt = 0 To 3
                    Me.PHiltiRd(Cpt) = MyStud.PHiltiRd(Cpt)
                Next

            Case enu_TypeGoujons.GoujonSoude
                Me.HTete = MyStud.HTete
                Me.fy = MyStud.fy
                Me.fu = MyStud.fu
                Me.PhiTete = MyStud.PhiTete
                Me.PhiTige = MyStud.PhiTige

        End Select
    End Sub

    ''' <summary>
    ''' Each value is checked against the source before it is overwritten, so lModif ends up True if
    ''' any copied value was different.
    ''' </summary>
    Public Sub TransfertFrom(ByVal MyStud As Cls_Connecteur, ByRef lModif As Boolean)
        Dim Cpt As Integer

        ' Reset first, so a True that came in by reference does not carry over.
        lModif = False

        If Me.Htot <> MyStud.Htot Then
            lModif = True
        End If

        If Me.Type <> MyStud.Type Then
            lModif = True
        End If

        If Me.Etiquette <> MyStud.Etiquette Then
            lModif = True
        End If

        Me.Htot = MyStud.Htot
        Me.Etiquette = MyStud.Etiquette
        Me.Type = MyStud.Type

        Select Case MyStud.Type
            Case enu_TypeGoujons.ConnecteurHILTI

                For Cpt = 0 To 3
                    ' Doubles are compared exactly, before the assignment makes them equal.
                    If Me.PHiltiRd(Cpt) <> MyStud.PHiltiRd(Cpt) Then
                        lModif = True
                    End If
                    Me.PHiltiRd(Cpt) = MyStud.PHiltiRd(Cpt)
                Next

            Case enu_TypeGoujons.GoujonSoude
                If Me.HTete <> MyStud.HTete Then
                    lModif = True
                End If
                If Me.fy <> MyStud.fy Then
                    lModif = True
                End If
                If Me.fu <> MyStud.fu Then
                    lModif = True
                End If
                If Me.PhiTete <> MyStud.PhiTete Then
                    lModif = True
                End If
                If Me.PhiTige <> MyStud.PhiTige Then
                    lModif = True
                End If

                Me.HTete = MyStud.HTete
                Me.fy = MyStud.fy
                Me.fu = MyStud.fu
                Me.PhiTete = MyStud.PhiTete
                Me.PhiTige = MyStud.PhiTige

        End Select
    End Sub
End Class
