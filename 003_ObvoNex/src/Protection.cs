using System;
using System.IO;

namespace ObvoNex
{
    /// <summary>
    /// Software licence: reads the token ("jeton", file *.ejp) in the application folder. No token format is
    /// given in the project, so every read is refused: no token gives tErr_PathJeton, a token file gives
    /// tErr_JetonInactif. Valeur stays 0 and EtatJeton stays JetonInvalide.
    /// </summary>
    public class Protection
    {
        public enum TypeAction
        {
            LectureCleLogiciel,
            LectureClePhysique
        }

        /// <summary>
        /// JetonInvalide (0) is the state of a parameter set that no token has validated.
        /// </summary>
        public enum TypeEtatJeton
        {
            JetonInvalide = 0,
            ModeVisionneuse,
            ModeDemo,
            ModeEvaluation
        }

        /// <summary>
        /// Same fields as ZenteLor.Lecture.sParametresZenteLor.
        /// </summary>
        public struct sParametres
        {
            public string Nom;
            public string Prenom;
            public string Entreprise;
            public string Adresse1;
            public string Adresse2;
            public string CodePostal;
            public string Ville;
            public string Pays;
            public string Tel;
            public string Fax;
            public string Mail;
            public string Version;
            public string CodeProduit;
            public string NumSerie;
            public short NumMAJ;
            public DateTime DateLimite;
            public double NbsJourRestant;
            public double NbsUtilisation;
            public TypeEtatJeton EtatJeton;
            public bool JetonMaster;
            public short ModeFonctionnement;
            public string PathDossierAppli;
            public string CodeModification;
            public int Valeur;
            public string Message1;
            public string Message2;
            public string Message3;
            public double ErreurNum;
            public string ErreurDescription;
            public int Modules_Presents;
            public string Path;
        }

        /// <summary>
        /// No modification code is defined in the project: none is valid.
        /// </summary>
        public bool TesteValiditeCode(ref string strCode, int intTypeClef)
        {
            return false;
        }

        public sParametres Executer(TypeAction Action, sParametres MesParametres)
        {
            Erreurs.tErreurObvoNex NumErreur;

            MesParametres.Valeur = 0;
            MesParametres.EtatJeton = TypeEtatJeton.JetonInvalide;

            if (string.IsNullOrEmpty(MesParametres.PathDossierAppli) || !Directory.Exists(MesParametres.PathDossierAppli) || Directory.GetFiles(MesParametres.PathDossierAppli, "*" + Declarations.EXTENSION_JETON).Length == 0)
                NumErreur = Erreurs.tErreurObvoNex.tErr_PathJeton;
            else
                NumErreur = Erreurs.tErreurObvoNex.tErr_JetonInactif;

            MesParametres.ErreurNum = (double)NumErreur;
            string strDescriptif = "";
            MesParametres.ErreurDescription = Erreurs.DescriptionErreur(ref NumErreur, ref strDescriptif);
            return MesParametres;
        }
    }
}
