''' <summary>
''' Beam kinds are numbered 1 to 9 as Short.
''' </summary>
Public Class BeamConst
    Public Const POUTREDROITE As Short = 1
    Public Const POUTREMONOPENTE As Short = 2
    Public Const POUTREBIPENTE As Short = 3
    Public Const POUTRECOURBE As Short = 4
    Public Const POUTREMIXTE As Short = 5
    Public Const SMARTBEAM As Short = 6
    Public Const SMARTBEAMMIXTE As Short = 7
    Public Const LWOACIER As Short = 8
    Public Const LWOMIXTE As Short = 9

    'Caracteriistiques Appuis
    Public Const SEMELLEINFERIEURE As Short = 0
    Public Const SEMELLESUPERIEURE As Short = 1
    ''' <summary>
    ''' The support and load-direction groups both reuse 0 and 1, so a value only has meaning within
    ''' its own group.
    ''' </summary>
    Public Const FORCEVERTICALE As Short = 0
    Public Const FORCENORMALE As Short = 1

    'Caracteriistiques charges
    Public Const COMPMEMBINF As Short = 1
    Public Const COMPMEMBSUP As Short = 2
    Public Const COMPOUVERTURE As Short = 3
    Public Const COMPFORCEP As Short = 4
    
    ''' <summary>
    ''' These start at 1, while Enu_SensPorteur.Perpendiculaire is 0, so converting between the two
    ''' needs a mapping, not a cast.
    ''' </summary>
    Public Const SENSPERPENDICULAIRE As Short = 1
    Public Const SENSPARALLELE As Short = 2
End Class
