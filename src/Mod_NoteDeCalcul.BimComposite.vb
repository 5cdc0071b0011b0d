Partial Module Mod_NoteDeCalcul

    Private Sub GenereNdCBIMMixte(ByVal Bloc As Dictionary(Of String, String))

        SautePage()
        ' Every key read here must exist in Bloc, because a missing key makes the Dictionary
        ' indexer throw KeyNotFoundException and leaves the section half-written after the page
        ' break.
        AddTitre(2, Bloc("NDCCOMPOSITE"))
        AddLigneNDC("\T12\IConcreteClass\i\T30" & Bloc("SCCLASS"))
        AddLigneNDC("\T12\IConnector\i\T30" & Bloc("SCONNECTOR"))
        AddLigneNDC("\T12\IDOrient\i\T30" & Bloc("SDORIENT"))
        AddLigneNDC("\T12\IDeck\i\T30" & Bloc("SDECK"))
        AddLigneNDC("\T12\ISlab Thick\i\T30" & Bloc("SSCLABTH"))
        AddLigneNDC("\T12\ICompSlab\i\T30" & Bloc("SCOMPSLAB"))
        AddLigneNDC("\T12\Inctotal\i\T30" & Bloc("SNCTOTAL"))
        AddLigneNDC("\T12\Inzones\i\T30" & Bloc("SNZONES"))
        AddLigneNDC("\T12\IXZone(i)\i\T30" & Bloc("SXZONE"))
        AddLigneNDC("\T12\ILZone(i)\i\T30" & Bloc("SLZONE"))
        AddLigneNDC("\T12\INcZone(i)\i\T30" & Bloc("SNCZONE"))
        AddLigneNDC("\T12\INrZone(i)\i\T30" & Bloc("SNRZONE"))

    End Sub

End Module
