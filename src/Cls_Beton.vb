''' <summary>
''' Stores the material inputs in public fields and computes every strength and stiffness value
''' fresh on each property read, so changing Classe, Densite or lBetonLeger takes effect
''' immediately.
''' </summary>
Public Class Cls_Beton

#Region "Variables"

    ''' <summary>
    ''' Classe must be a name from the list that matches lBetonLeger. Any other string matches no
    ''' Case in ResistanceCompression, which then reaches End Get and yields 0.
    ''' </summary>
    Public Classe As String = ListeClasse(0)
    Public Densite As Double = 2400
    Public Retrait As Double = 300

    Public lBetonLeger As Boolean = False

    ''' <summary>
    ''' Same index in ListeClasse and ListeLeger gives the same compressive strength, e.g. index 2
    ''' gives 30 for both C30/37 and C30/33.
    ''' </summary>
    Public Shared ListeClasse() As String = {"C20/25", "C25/30", "C30/37", "C35/45", "C40/50", "C45/55", "C50/60"}
    Public Shared ListeLeger() As String = {"C20/22", "C25/28", "C30/33", "C35/38", "C40/44", "C45/50", "C50/55"}

#End Region

#Region "New"

    Sub New()

    End Sub

    ''' <summary>
    ''' The Single arguments widen to the Double fields, and lBetonLeger stays False, so this
    ''' constructor only describes normal concrete.
    ''' </summary>
    Sub New(ByVal Classe As String, ByVal Densite As Single, ByVal Retrait As Single)
        Me.Classe = Classe
        Me.Densite = Densite
        Me.Retrait = Retrait
    End Sub

#End Region

    ''' <summary>
    ''' Returns the first number of the class name, read from the lightweight or normal table
    ''' according to lBetonLeger.
    ''' </summary>
    Public ReadOnly Property ResistanceCompression() As Double
        Get
            If lBetonLeger Then
                Select Case Me.Classe
                    Case "C20/22" : Return 20
                    Case "C25/28" : Return 25
                    Case "C30/33" : Return 30
                    Case "C35/38" : Return 35
                    Case "C40/44" : Return 40
                    Case "C45/50" : Return 45
                    Case "C50/55" : Return 50
                End Select
            Else
                Select Case Me.Classe
                    Case "C20/25" : Return 20
                    Case "C25/30" : Return 25
                    Case "C30/37" : Return 30
                    Case "C35/45" : Return 35
                    Case "C40/50" : Return 40
                    Case "C45/55" : Return 45
                    Case "C50/60" : Return 50
                End Select
            End If
        End Get
    End Property

    Public ReadOnly Property ShearReductionFactorNu() As Double
        Get
            ' For C30/37: 0.6 * (1 - 30/250) = 0.528.
            Return 0.6 * (1 - ResistanceCompression / 250)
        End Get
    End Property

    Public ReadOnly Property ResistanceTraction() As Double
        Get
            If lBetonLeger Then
                Dim Beta As Double
                Dim Ro_max As Double
                ' Rounds the density up to the next 200 kg/m3 band between 1000 and 2000, e.g.
                ' 1750 gives 1800 and Beta = 0.4 + 0.6*1800/2200 ≈ 0.891.
                If Densite <= 1000 Then : Ro_max = 1000
                ElseIf Densite <= 1200 Then : Ro_max = 1200
                ElseIf Densite <= 1400 Then : Ro_max = 1400
                ElseIf Densite <= 1600 Then : Ro_max = 1600
                ElseIf Densite <= 1800 Then : Ro_max = 1800
                ElseIf Densite <= 2000 Then : Ro_max = 2000
                Else
                    ' If this call returns, Ro_max stays 0 and Beta becomes 0.4.
                    Mod_Outils.GestionErreursACB("Cls_Beton", "Resistance Traction", "For light concrete, density should be less than 2000 kg/m3")
                End If
                Beta = 0.4 + 0.6 * Ro_max / 2200
                Return Beta * 0.3 * ResistanceCompression ^ (2 / 3) '(3.4.3)

            Else
                ' For C30/37: 0.3 * 30^(2/3) ≈ 2.90.
                Return 0.3 * ResistanceCompression ^ (2 / 3) '(3.4.3)
            End If
        End Get
    End Property

    Public ReadOnly Property ModuleSecant() As Double
        Get
            Dim Tmp As Double
            Dim Eta_E As Double
            Dim fcm As Double
            If lBetonLeger Then
                fcm = 8 + ResistanceCompression
                ' Eta_E scales the stiffness by density and equals 1 at 2200.
                Eta_E = (Densite / 2200) ^ 2

                Tmp = Eta_E * (22 * (fcm / 10) ^ 0.3) '(11.3.1-4)
            Else
                fcm = 8 + ResistanceCompression
                ' For C30/37, fcm = 38 and 22 * 3.8^0.3 ≈ 32.8.
                Tmp = 22 * (fcm / 10) ^ 0.3 '(11.3.1-4)
            End If
            ' Scaled by 1000 so the result (about 32800 for C30/37) is in the same units as the
            ' numerators of CoefficientEquivalence.
            Return Tmp * 1000
        End Get
    End Property

    Public Function CoefficientEquivalence(ByVal lCourtTerme As Boolean) As Double
        If lCourtTerme Then
            ' For C30/37 this gives about 6.4; the long-term ratio is always three times the
            ' short-term one, about 19.2.
            Return 210000 / Me.ModuleSecant
        Else
            Return 630000 / Me.ModuleSecant
        End If
    End Function

    Public Sub TransfertFrom(ByVal MyBeton As Cls_Beton)
        Classe = MyBeton.Classe
        Densite = MyBeton.Densite
        Retrait = MyBeton.Retrait
        lBetonLeger = MyBeton.lBetonLeger
    End Sub
    Public Sub TransfertFrom(ByVal MyBeton As Cls_Beton, ByRef lModif As Boolean)
        ' Each field is compared before it is overwritten, so lModif is True exactly when at least
        ' one field differed.
        lModif = False
        If Classe <> MyBeton.Classe Then lModif = True
        If Densite <> MyBeton.Densite Then lModif = True
        If Me.Retrait <> MyBeton.Retrait Then lModif = True
        If Me.lBetonLeger <> MyBeton.lBetonLeger Then lModif = True
        Me.Classe = MyBeton.Classe
        Me.Densite = MyBeton.Densite
        Me.Retrait = MyBeton.Retrait
        Me.lBetonLeger = MyBeton.lBetonLeger
    End Sub

End Class
