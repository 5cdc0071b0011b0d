'Constantes des dessins
Public Module ConstantesDessin3D
    'Part de l'image occupée par le dessin (le reste sert de marge)
    Public Const RAPPORTCADRE As Single = 0.9!
End Module
