Option Explicit On

Public Class Cls_MaintienLateral
    Public lContinu As Boolean                  'indique si la poutre court d'une section à l'autre ou non
    ''' <summary>
    ''' Count of entries in xSections and MaintienSection. The methods here keep both arrays sized
    ''' to exactly this count, and removal never takes it below 2, the two ends.
    ''' </summary>
    Public nbSectMaintenues As Short
    ''' <summary>
    ''' For a straight beam these run from 0 to the span. For a curved beam they are angles centred
    ''' on zero, from -Alpha/2 to Alpha/2.
    ''' </summary>
    Public xSections() As Double                'abscisse limites des sections maintenues
    ''' <summary>
    ''' One entry per position, saying which flange is held there. Both is the enum's zero value, so
    ''' entries freshly allocated by ReDim read as Both.
    ''' </summary>
    Public MaintienSection() As Enu_MaintienSection

    Public Enum Enu_MaintienSection
        Both = 0
        Sup = 1
        Inf = 2
    End Enum

    ''' <summary>
    ''' Rescales after a straight span change. Index 0 is left alone, the last entry becomes
    ''' NewPortee, and each intermediate is multiplied by NewPortee over the old last position.
    ''' Example: 0, 4, 10 with NewPortee 15 gives Rapp 1.5, so 0, 6, 15. With only two sections, or
    ''' an old end at 0 or below, only the end moves.
    ''' </summary>
    Public Sub MAJ_NouvelleLongueur(ByVal NewPortee As Double)
        Dim xDernier As Double
        Dim Rapp As Double
        Dim i As Integer

        xDernier = xSections(nbSectMaintenues - 1)

        xSections(nbSectMaintenues - 1) = NewPortee
        If nbSectMaintenues > 2 And xDernier > 0 Then
            'on ne modifie pas le premier maintien
            'Attention: en cas de saisie de ligne de maintien, ça marchera quand meme.
            Rapp = NewPortee / xDernier
            For i = 1 To nbSectMaintenues - 2
                xSections(i) = xSections(i) * Rapp
            Next
        End If
    End Sub

    ''' <summary>
    ''' Curved counterpart, working on angles. Both ends are reset to plus or minus NewAngle/2. The
    ''' old full angle is taken as twice the old end, and intermediates are scaled about zero.
    ''' Example: -0.2, 0.1, 0.2 with NewAngle 0.6 gives an old angle of 0.4 and Rapp 1.5, so -0.3,
    ''' 0.15, 0.3.
    ''' </summary>
    Public Sub MAJ_NouvelleLongueurPoutreCourbe(ByVal NewAngle As Double)
        Dim xDernier As Double
        Dim Rapp As Double
        Dim i As Integer

        xDernier = xSections(nbSectMaintenues - 1) * 2

        xSections(0) = -NewAngle / 2
        xSections(nbSectMaintenues - 1) = NewAngle / 2
        If nbSectMaintenues > 2 And xDernier > 0 Then
            'on ne modifie pas le premier maintien
            'Attention: en cas de saisie de ligne de maintien, ça marchera quand meme.
            Rapp = NewAngle / xDernier
            For i = 1 To nbSectMaintenues - 2
                xSections(i) = xSections(i) * Rapp
            Next
        End If
    End Sub

    ''' <summary>
    ''' Starts with two end positions, both at 0, each restrained on both flanges.
    ''' </summary>
    Public Sub New()
        nbSectMaintenues = 2
        lContinu = False
        ReDim xSections(nbSectMaintenues - 1)
        ReDim MaintienSection(nbSectMaintenues - 1)
    End Sub

    ''' <summary>
    ''' Resets to two end sections covering the whole beam. A curved beam is marked continuous,
    ''' which makes SaveInLines write no positions for it.
    ''' </summary>
    Public Sub InitialiseMaintiens(ByVal Portee As Double, ByVal Alpha As Double, ByVal lCourbe As Boolean)
        lContinu = False
        ReDim xSections(1)
        ReDim MaintienSection(1)
        If lCourbe Then
            xSections(0) = -Alpha / 2
            xSections(1) = Alpha / 2
            lContinu = True
        Else
            xSections(0) = 0
            xSections(1) = Portee
            lContinu = False
        End If
        MaintienSection(0) = Enu_MaintienSection.Both
        MaintienSection(1) = Enu_MaintienSection.Both
    End Sub

    ''' <summary>
    ''' Capped at NBMAXMAINTIENS. The new last slot copies the end position and end restraint type,
    ''' and the former end slot becomes an intermediate restraint on both flanges. All intermediates
    ''' are then respaced evenly, so 0, 10 becomes 0, 5, 10.
    ''' </summary>
    Public Sub AjouteMaintien()
        If nbSectMaintenues < NBMAXMAINTIENS Then
            nbSectMaintenues += 1
            ReDim Preserve xSections(nbSectMaintenues - 1)
            ReDim Preserve MaintienSection(nbSectMaintenues - 1)
            xSections(nbSectMaintenues - 1) = xSections(nbSectMaintenues - 2)
            MaintienSection(nbSectMaintenues - 1) = MaintienSection(nbSectMaintenues - 2)
            MaintienSection(nbSectMaintenues - 2) = Enu_MaintienSection.Both
            HomogeneiseEntraxes()
        End If
    End Sub

    Public Sub SupprimeMaintien()
        If nbSectMaintenues > 2 Then
            nbSectMaintenues -= 1
            ' The end is copied into the surviving slot before shrinking, so ReDim Preserve drops
            ' an intermediate rather than the beam end.
            xSections(nbSectMaintenues - 1) = xSections(nbSectMaintenues)
            MaintienSection(nbSectMaintenues - 1) = MaintienSection(nbSectMaintenues)
            ReDim Preserve xSections(nbSectMaintenues - 1)
            ReDim Preserve MaintienSection(nbSectMaintenues - 1)
            HomogeneiseEntraxes()
        End If
    End Sub

    ''' <summary>
    ''' Spreads the intermediates evenly between the unchanged first and last positions. For four
    ''' sections from 0 to 9 the step is 9/3, giving 3 and 6.
    ''' </summary>
    Private Sub HomogeneiseEntraxes()
        Dim i As Integer
        For i = 1 To nbSectMaintenues - 2
            xSections(i) = xSections(0) + i * (xSections(nbSectMaintenues - 1) - xSections(0)) / (nbSectMaintenues - 1)
        Next
    End Sub

    ''' <summary>
    ''' Copies the count, both arrays and the continuity flag. Each array is reallocated and filled
    ''' element by element.
    ''' </summary>
    Public Sub TransfertFrom(ByVal MyMaintien As Cls_MaintienLateral)
        Dim i As Integer
        nbSectMaintenues = MyMaintien.nbSectMaintenues
        ReDim xSections(nbSectMaintenues - 1)
        ReDim MaintienSection(nbSectMaintenues - 1)
        For i = 0 To nbSectMaintenues - 1
            MaintienSection(i) = MyMaintien.MaintienSection(i)
            xSections(i) = MyMaintien.xSections(i)
        Next
        lContinu = MyMaintien.lContinu
    End Sub

    ''' <summary>
    ''' Same copy, but lModif reports whether anything differed. The arrays are reallocated only
    ''' when the count changes; lModif is then already True, so comparing against the zeroed arrays
    ''' does not matter.
    ''' </summary>
    Public Sub TransfertFrom(ByVal MyMaintien As Cls_MaintienLateral, ByRef lModif As Boolean)
        Dim i As Integer
        lModif = False
        If Me.nbSectMaintenues <> MyMaintien.nbSectMaintenues Then
            lModif = True
        End If
        Me.nbSectMaintenues = MyMaintien.nbSectMaintenues
        If lModif Then
            ReDim xSections(nbSectMaintenues - 1)
            ReDim MaintienSection(nbSectMaintenues - 1)
        End If
        For i = 0 To nbSectMaintenues - 1
            If Me.MaintienSection(i) <> MyMaintien.MaintienSection(i) Then lModif = True
            Me.MaintienSection(i) = MyMaintien.MaintienSection(i)
            If Me.xSections(i) <> MyMaintien.xSections(i) Then lModif = True
            Me.xSections(i) = MyMaintien.xSections(i)
        Next
        If Me.lContinu <> MyMaintien.lContinu Then lModif = True
        Me.lContinu = MyMaintien.lContinu
    End Sub

    ''' <summary>
    ''' Writes one block: a header, then the continuity flag. Only non-continuous restraints also
    ''' get the count and one line per position, with four decimals and Top, Bot or Both. A blank
    ''' line closes the block.
    ''' </summary>
    Public Sub SaveInLines(ByRef Lines As List(Of String), ByVal BlocName As String)
        Const FormatNombre As String = "0.0000"

        Dim i As Integer
        Dim ST As String
        ST = ""
        Lines.Add("BLOCK " & BlocName)

        If lContinu Then
            Lines.Add("   Continuous= 1")
        Else
            Lines.Add("   Continuous= 0")
            Lines.Add("   Number    = " & nbSectMaintenues.ToString)

            For i = 0 To nbSectMaintenues - 1
                Select Case MaintienSection(i)     'attention les labels sont inversés sur la fenetre
                    Case Enu_MaintienSection.Both
                        ST = " Both"
                    Case Enu_MaintienSection.Inf
                        ST = " Bot"
                    Case Enu_MaintienSection.Sup
                        ST = " Top"
                End Select
                Lines.Add("   " & i & " - x = " & Format(xSections(i), FormatNombre) & ST)
            Next
        End If
        Lines.Add("")
    End Sub

End Class
