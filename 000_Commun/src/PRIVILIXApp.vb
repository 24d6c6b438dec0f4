Namespace PRIVILIXApp

    Public Module Declarations

        ''' <summary>
        ''' Applications of the PRIVILIX range. 0 means none. The tAPP_ names and Quantiplan are the
        ''' same applications as the short names, so a reader given either gets the same passwords.
        ''' </summary>
        Public Enum tApplication As Integer
            MULTIDOC = 1
            TARIFEC = 2
            ECIDOC = 3
            OPTIGEST = 4
            BIMESTIM = 5
            QUANTIPLAN = 6
            PLANNING = 7
            DIGIT = 8

            tAPP_MULTIDOC = MULTIDOC
            tAPP_OPTIGEST = OPTIGEST
            tAPP_QUANTIPLAN = QUANTIPLAN
            tAPP_PLANNING = PLANNING
            tAPP_DIGIT = DIGIT
        End Enum

        ''' <summary>
        ''' Module bits of the licence mask (weights of RainBow.vb, masks of Lecture.vb). The key
        ''' slot names (UnikeyPro, slots 1 to 13) and the SmartKey NET application names (numbers 1
        ''' to 13) take the same 13 bits in the same order, so what a key grants is one of the
        ''' modules that ZenteLor merges.
        ''' </summary>
        <Flags()>
        Public Enum TypeModule As Integer
            MULTIDOC = 1
            ESTIMATIF = 2
            QUANTITATIF = 4
            DIGITAL = 8
            APPELOFFRE = 16
            ECOBANQUE = 32
            OPTIGEST = 128
            GESTIONDETEMPS = 256
            SUIVIDECHANTIER = 512
            FACTURE = 1024
            PLANNING = 2048
            CRC = 4096
            BIM_ESTIM = 16384

            MULTIDOC_FICHE_SUIVI = MULTIDOC
            MULTIDOC_CIBLAGE = ESTIMATIF
            MULTIDOC_DEQUANTIFICATION = QUANTITATIF
            MULTIDOC_PERFECTION = DIGITAL
            MULTIDOC_CREATION_STRUCTURE_PRODUIT = APPELOFFRE
            MULTIDOC_CREATION_DOSSIER_REPORT_LOT = ECOBANQUE
            OPTIGEST_HISTORIQUE_PRODUIT = OPTIGEST
            OPTIGEST_STATISTIQUES = GESTIONDETEMPS
            OPTIGEST_TABLEAU_BORD = SUIVIDECHANTIER
            OPTIGEST_OPTITEC = FACTURE
            MULTIDOC_EMBALLAGE = PLANNING
            BIMESTIM_METRE_LINEAIRE = CRC
            BIMESTIM_GAGE = BIM_ESTIM

            PRIVILIX_BAT = MULTIDOC
            PRIVILIX_CLIM = ESTIMATIF
            PRIVILIXBureau = QUANTITATIF
            PRIVILIXRulesEdit = DIGITAL
            PRIVILIXViewer = APPELOFFRE
            PRIVILIXFraisChauf = ECOBANQUE
            PRIVILIXBase = OPTIGEST
            ECIBAO = GESTIONDETEMPS
            PRIVILIXBatimentExistant = SUIVIDECHANTIER
            ECIDPE = FACTURE
            ECIBATLycee = PLANNING
            PRIVILIXCoupeBati = CRC
            ECICOCH = BIM_ESTIM
        End Enum

    End Module

End Namespace
