Option Strict Off
Option Explicit On

Imports System.Math
Imports System.Drawing.Drawing2D

''' <summary>
''' Floor vibration check after the HiVoSS design guide ("Human induced Vibrations of Steel
''' Structures - Design of floor structures for human induced vibrations", RFCS) and its background
''' report. Taken from the guide: the damping table (D1, D2, D3), the OS-RMS90 class limits A-F
''' (0.1, 0.2, 0.8, 3.2, 12.8, 51.2 mm/s), the recommendation table by usage and the beam modal
''' mass 0.5·m·L. The design charts are not tabulated: OS-RMS90 is computed the way the guide
''' derives them, as the 90 % fractile of the RMS, over one step period 1/fs, of the velocity of the
''' modal oscillator weighted by the KB filter (f0 = 5.6 Hz), under the one-step load of the
''' background report F(t) = G·Σ Ki(fs)·t^i for t below the contact time
''' ts = 2.6606 - 1.757·fs + 0.3844·fs², for walkers with fs ~ N(1.99; 0.173) Hz over 1.6-2.4 Hz
''' and G ~ N(750; 150) N. K8 below 1.75 Hz is taken continuous at 1.75 Hz, as the other Ki are.
''' These load and walker figures are recalled from the background report, not read off the charts.
''' </summary>
Public Module Mod_Hivoss

    ''' <summary>
    ''' Chart of one damping: OS-RMS90 times the modal mass, in (mm/s)·kg, at the frequencies of
    ''' Frequence (Hz, 1 to 40 Hz). OS-RMS90 = RmsMasse / M.
    ''' </summary>
    Public Structure strHivossTable
        Public Amortissement As Integer
        Public Frequence() As Double
        Public RmsMasse() As Double
    End Structure

    Private ReadOnly LimitesClasses() As Double = {0.1, 0.2, 0.8, 3.2, 12.8, 51.2}
    Private Const CLASSES As String = "ABCDEF"
    Private Const NFREQ As Integer = 76
    Private Const FMAX As Double = 40.0
    Private Const NPAS As Integer = 400
    ' Ki = a·fs + b, one row per range of fs (up to 1.75, 1.75 to 2, from 2 Hz): a1, b1, a2, b2...
    Private ReadOnly KPas(,) As Double = {
        {-8, 38, 376, -844, -2804, 6025, 6308, -16573, 1732, 13619, -24648, 16045, 31836, -33614, -12948, 15532},
        {24, -18, -404, 521, 4224, -6274, -29144, 45468, 109976, -175808, -217424, 353403, 212776, -350259, -81572, 135624},
        {75, -120.4, -1720, 3153, 17055, -31936, -94265, 175710, 298940, -553736, -529390, 977335, 481665, -888037, -174265, 321008}}
    Private TablesHivoss As Dictionary(Of Integer, strHivossTable)

    ''' <summary>
    ''' Damping in % from the guide's table: D1 = 1 for steel and composite structures, D2 by
    ''' furniture (custom type 7 keeps the user's value), D3 = 1 for a ceiling plus 1 for a
    ''' swimming screed, D(0) the total.
    ''' </summary>
    Public Sub InitialiseAmortissement(ByVal P As struc_HivossParam, ByRef D() As Decimal)
        Dim D2() As Decimal = {2, 0, 1, 1, 1, 0, 0}
        D(1) = 1
        If P.FurnitureType < D2.Length Then D(2) = D2(P.FurnitureType)
        D(3) = If(P.lCeiling, 1, 0) + If(P.lSwimScreed, 1, 0)
        D(0) = D(1) + D(2) + D(3)
    End Sub

    ''' <summary>
    ''' Charts for the dampings 1 to 9 %, computed once per run.
    ''' </summary>
    Public Sub ChargerValeursHivoss(ByRef T As Dictionary(Of Integer, strHivossTable))
        If TablesHivoss Is Nothing Then
            TablesHivoss = New Dictionary(Of Integer, strHivossTable)
            For D As Integer = 1 To 9
                TablesHivoss.Add(D, TableHivoss(D))
            Next
        End If
        T = New Dictionary(Of Integer, strHivossTable)(TablesHivoss)
    End Sub

    ''' <summary>
    ''' Modal mass (kg) of the mass combination G + 0.IndCombiQ·Q: 0.5·m·L for a simply supported
    ''' beam, 0.25·m·L (first mode, tip amplitude 1) for a cantilever.
    ''' </summary>
    Public Function ModalMasses(ByVal MyBeam As Cls_Beam) As Decimal
        Return If(MyBeam.Support = Cls_Beam.Enu_Supports.Console, 0.25, 0.5) * MasseCombinaison(MyBeam)
    End Function

    ''' <summary>
    ''' Total mass (kg) of G + 0.IndCombiQ·Q(IndChargeQ+1) from the vertical reactions of the cases.
    ''' </summary>
    Private Function MasseCombinaison(ByVal MyBeam As Cls_Beam) As Double
        Dim W As Double = PoidsCas(MyBeam, Enu_Chargements.G)
        With MyBeam.HivossParam
            If .IndCombiQ > 0 Then W += .IndCombiQ / 10.0 * PoidsCas(MyBeam, .IndChargeQ + 1)
        End With
        Return W / G
    End Function

    Private Function PoidsCas(ByVal MyBeam As Cls_Beam, ByVal iCas As Integer) As Double
        Dim R() As Double = Nothing
        MyBeam.GetReactionsUneCharge(iCas, R)
        ' For a cantilever R(1) is the support moment.
        Return R(0) + If(MyBeam.Support = Cls_Beam.Enu_Supports.Console, 0, R(1))
    End Function

    ''' <summary>
    ''' Own frequency of the slab: a one-way strip 1 m wide, simply supported on the beams over the
    ''' larger beam spacing, f = π/2·√(EI/(m·L⁴)) (guide, beam formula). EI: uncracked concrete with
    ''' Ecm, ribs of a deck across the beams counted, steel sheet neglected. m: mass of the combination
    ''' per m² of the beam's tributary area.
    ''' </summary>
    Public Sub FrequenceDalle(ByVal MyBeam As Cls_Beam, ByRef fSlab As Decimal)
        Dim Ls, m, hc, hr, rho, A, yG, I As Double
        With MyBeam.Dalle
            If .dType = cls_Dalle.Enu_TypeDalle.DalleAvecBac Then
                hr = .Bac.h
                If .Bac.SensPorteur = Cls_Bac.Enu_SensPorteur.Perpendiculaire Then rho = (.Bac.b1 + .Bac.b2) / (2 * .Bac.e)
            End If
            hc = .Epaisseur - hr
            A = hc + rho * hr
            yG = (hc * hc / 2 + rho * hr * (hc + hr / 2)) / A
            I = hc ^ 3 / 12 + rho * hr ^ 3 / 12 + hc * (hc / 2 - yG) ^ 2 + rho * hr * (hc + hr / 2 - yG) ^ 2
            Ls = Max(MyBeam.sLDispo(0), MyBeam.sLDispo(1))
            m = MasseCombinaison(MyBeam) / (MyBeam.PorteeH * MyBeam.LargeurSurfacicLoad)
            fSlab = PI / 2 * Sqrt(.Beton.ModuleSecant * 1000000.0 * I / (m * Ls ^ 4))
        End With
    End Sub

    ''' <summary>
    ''' Class and OS-RMS90 (mm/s) for damping D (%), frequency f (Hz) and modal mass M (kg). Class
    ''' "A" gives its upper limit 0.1, "!" (beyond class F, or f below the chart) the limit 51.2.
    ''' </summary>
    Public Sub CalculMethodHivoss(ByVal T As Dictionary(Of Integer, strHivossTable), ByVal D As Decimal, ByVal f As Decimal,
                                  ByVal M As Decimal, ByRef Classe As String, ByRef RmsMax As Decimal)
        Dim Rms As Double = OsRms90(T(CInt(D)), f, M)
        Classe = "!"
        RmsMax = LimitesClasses(5)
        For i As Integer = 5 To 0 Step -1
            If Rms <= LimitesClasses(i) Then
                Classe = CLASSES(i)
                RmsMax = If(i = 0, LimitesClasses(0), Rms)
            End If
        Next
    End Sub

    ''' <summary>
    ''' 0 recommended, 1 critical, 2 not recommended, from the guide's table: the last recommended
    ''' class per usage (critical workspace A, health B, education to hotel C, industrial and sport
    ''' D), the next class is critical, the others are not recommended.
    ''' </summary>
    Public Function HivossConfortAssessment(ByVal MyBeam As Cls_Beam, ByVal Classe As String) As Integer
        Dim Dernier() As Integer = {0, 1, 2, 2, 2, 2, 2, 2, 3, 3}
        Dim c As Integer = CLASSES.IndexOf(Classe)
        Dim u As Integer = Dernier(MyBeam.HivossParam.IndUsage)
        If c < 0 Then c = CLASSES.Length
        Return If(c <= u, 0, If(c = u + 1, 1, 2))
    End Function

    ''' <summary>
    ''' Draws the chart of damping D: frequency (1 to 40 Hz) against modal mass (100 kg to 1000 t),
    ''' both logarithmic, with the class bands A to F and the point (M, f).
    ''' </summary>
    Public Sub DessinCourbeHivoss(ByVal MyBeam As Cls_Beam, ByVal MyGr As Graphics, ByVal xLeft As Single, ByVal yTop As Single,
                                  ByVal Width As Single, ByVal Height As Single, ByVal D As Integer, ByVal f As Decimal,
                                  ByVal M As Decimal, ByVal Legende As String)
        Dim T As Dictionary(Of Integer, strHivossTable) = Nothing
        Dim Couleurs() As Color = {Color.FromArgb(120, 200, 120), Color.FromArgb(170, 220, 120), Color.FromArgb(230, 230, 120),
                                   Color.FromArgb(250, 200, 110), Color.FromArgb(245, 150, 100), Color.FromArgb(230, 100, 100)}
        Dim h As Single = MyGr.MeasureString("X", MyFontNormal).Height
        Dim x0 As Single = xLeft + MyGr.MeasureString("100000", MyFontNormal).Width + h / 2
        Dim Cadre As New RectangleF(x0, yTop + 1.5F * h, xLeft + Width - h - x0, Height - 4 * h)
        Dim Centre As New StringFormat With {.Alignment = StringAlignment.Center, .LineAlignment = StringAlignment.Center}
        Dim Pts As New List(Of PointF)
        Dim OldClip As Region = MyGr.Clip
        Dim X As Func(Of Double, Single) = Function(Masse As Double) CSng(Cadre.Left + (Log10(Masse) - 2) / 4 * Cadre.Width)
        Dim Y As Func(Of Double, Single) = Function(Freq As Double) CSng(Cadre.Bottom - Log(Freq) / Log(FMAX) * Cadre.Height)

        ChargerValeursHivoss(T)
        With T(D)
            MyGr.SetClip(Cadre, CombineMode.Intersect)
            ' Band k lies between the masses RmsMasse/limit(k) (left) and RmsMasse/limit(k-1).
            For k As Integer = 0 To 5
                Pts.Clear()
                For i As Integer = 0 To NFREQ - 1
                    Pts.Add(New PointF(X(.RmsMasse(i) / LimitesClasses(k)), Y(.Frequence(i))))
                Next
                For i As Integer = NFREQ - 1 To 0 Step -1
                    Pts.Add(New PointF(If(k = 0, Cadre.Right, X(.RmsMasse(i) / LimitesClasses(k - 1))), Y(.Frequence(i))))
                Next
                MyGr.FillPolygon(New SolidBrush(Couleurs(k)), Pts.ToArray)
                MyGr.DrawString(CLASSES(k), MyFontNormal, Brushes.Black, X(.RmsMasse(NFREQ \ 2) / LimitesClasses(k) * If(k = 0, 3, Sqrt(LimitesClasses(k) / LimitesClasses(k - 1)))), Y(.Frequence(NFREQ \ 2)), Centre)
            Next
            MyGr.Clip = OldClip
        End With

        For i As Integer = 2 To 6
            MyGr.DrawLine(Pens.Gray, X(10 ^ i), Cadre.Top, X(10 ^ i), Cadre.Bottom)
            MyGr.DrawString(Format(10 ^ i, "0"), MyFontNormal, Brushes.Black, X(10 ^ i), Cadre.Bottom + h / 2, Centre)
        Next
        For Each Freq As Double In {1, 2, 5, 10, 20, 40}
            MyGr.DrawLine(Pens.Gray, Cadre.Left, Y(Freq), Cadre.Right, Y(Freq))
            MyGr.DrawString(Format(Freq, "0"), MyFontNormal, Brushes.Black, Cadre.Left - h / 2, Y(Freq), New StringFormat With {.Alignment = StringAlignment.Far, .LineAlignment = StringAlignment.Center})
        Next
        MyGr.DrawRectangle(Pens.Black, Cadre.X, Cadre.Y, Cadre.Width, Cadre.Height)
        MyGr.DrawString("M (kg)", MyFontNormal, Brushes.Black, Cadre.Left + Cadre.Width / 2, Cadre.Bottom + 1.6F * h, Centre)
        MyGr.DrawString("f (Hz)", MyFontNormal, Brushes.Black, Cadre.Left, Cadre.Top - h, Centre)
        MyGr.DrawString("OS-RMS90 - " & Legende & " D = " & D & " %", MyFontNormal, Brushes.Black, Cadre.Left + Cadre.Width / 2, yTop + h / 2, Centre)

        ' The beam's point, kept inside the frame.
        Dim xp As Single = Min(Max(X(Max(CDbl(M), 1)), Cadre.Left), Cadre.Right)
        Dim yp As Single = Min(Max(Y(Max(CDbl(f), 0.1)), Cadre.Top), Cadre.Bottom)
        Dim Tirets As New Pen(Color.Black, 0) With {.DashStyle = DashStyle.Dash}
        MyGr.DrawLine(Tirets, Cadre.Left, yp, xp, yp)
        MyGr.DrawLine(Tirets, xp, yp, xp, Cadre.Bottom)
        MyGr.FillEllipse(Brushes.Black, xp - h / 4, yp - h / 4, h / 2, h / 2)
    End Sub

    ''' <summary>
    ''' OS-RMS90 (mm/s) read on a chart, log-log between the frequencies; frequencies above the chart
    ''' take its last value, a frequency below it or a mass of zero give +infinity.
    ''' </summary>
    Private Function OsRms90(ByVal T As strHivossTable, ByVal f As Double, ByVal M As Double) As Double
        Dim k As Integer = 0
        If M <= 0 Or f < T.Frequence(0) Then Return Double.PositiveInfinity
        If f >= T.Frequence(NFREQ - 1) Then Return T.RmsMasse(NFREQ - 1) / M
        While T.Frequence(k + 1) < f
            k += 1
        End While
        Return Exp(Log(T.RmsMasse(k)) + Log(T.RmsMasse(k + 1) / T.RmsMasse(k)) * Log(f / T.Frequence(k)) / Log(T.Frequence(k + 1) / T.Frequence(k))) / M
    End Function

    ''' <summary>
    ''' Chart of damping D (%): for each frequency, the 90 % fractile of G·RMS over the walkers.
    ''' </summary>
    Private Function TableHivoss(ByVal D As Integer) As strHivossTable
        Dim T As strHivossTable
        Dim Charge(16)() As Double
        Dim Val(152), Poids(152), r, Total, Cumul As Double
        Dim fs, ts, tp As Double
        Dim n As Integer

        ' Load of each step frequency at the half time steps of one step period.
        For i As Integer = 0 To 16
            fs = 1.6 + 0.05 * i
            ts = 2.6606 - 1.757 * fs + 0.3844 * fs * fs
            n = If(fs <= 1.75, 0, If(fs < 2, 1, 2))
            Charge(i) = New Double(2 * NPAS) {}
            For j As Integer = 0 To 2 * NPAS
                tp = j / (2 * NPAS * fs)
                If tp < ts Then
                    For p As Integer = 7 To 0 Step -1
                        Charge(i)(j) = (Charge(i)(j) + KPas(n, 2 * p) * fs + KPas(n, 2 * p + 1)) * tp
                    Next
                End If
            Next
        Next

        T.Amortissement = D
        ReDim T.Frequence(NFREQ - 1)
        ReDim T.RmsMasse(NFREQ - 1)
        For k As Integer = 0 To NFREQ - 1
            T.Frequence(k) = FMAX ^ (k / (NFREQ - 1))
            Total = 0
            For i As Integer = 0 To 16
                fs = 1.6 + 0.05 * i
                r = RmsUnPas(T.Frequence(k), D / 100.0, fs, Charge(i))
                For j As Integer = 0 To 8
                    Val(9 * i + j) = (750 + 75 * (j - 4)) * r * 1000
                    Poids(9 * i + j) = Exp(-0.5 * ((fs - 1.99) / 0.173) ^ 2 - 0.5 * ((j - 4) / 2) ^ 2)
                    Total += Poids(9 * i + j)
                Next
            Next
            Array.Sort(Val, Poids)
            Cumul = 0
            n = -1
            While Cumul < 0.9 * Total
                n += 1
                Cumul += Poids(n)
            End While
            T.RmsMasse(k) = Val(n)
        Next
        Return T
    End Function

    ''' <summary>
    ''' RMS over one step period of the KB-weighted velocity (m/s) of an oscillator of 1 kg,
    ''' frequency f and damping ratio z under the load P (N, at the half steps), by Runge-Kutta 4.
    ''' </summary>
    Private Function RmsUnPas(ByVal f As Double, ByVal z As Double, ByVal fs As Double, ByVal P() As Double) As Double
        Dim dt As Double = 1 / (fs * NPAS)
        Dim w As Double = 2 * PI * f
        Dim w0 As Double = 2 * PI * 5.6
        Dim c() As Double = {0, 0.5, 0.5, 1}
        Dim b() As Double = {1, 2, 2, 1}
        Dim x, v, q, s, dx, dv, dq, sx, sv, sq, ve, av As Double

        For j As Integer = 0 To NPAS - 1
            dx = 0 : dv = 0 : dq = 0
            sx = 0 : sv = 0 : sq = 0
            For e As Integer = 0 To 3
                ve = v + c(e) * dt * dv
                av = P(2 * j + CInt(2 * c(e))) - 2 * z * w * ve - w * w * (x + c(e) * dt * dx)
                dq = av - w0 * (q + c(e) * dt * dq)
                dx = ve
                dv = av
                sx += b(e) * dx : sv += b(e) * dv : sq += b(e) * dq
            Next
            x += dt / 6 * sx
            v += dt / 6 * sv
            q += dt / 6 * sq
            s += q * q * dt
        Next
        Return Sqrt(s * fs)
    End Function

End Module
