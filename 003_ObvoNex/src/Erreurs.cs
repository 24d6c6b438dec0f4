/*
 * Maps each ObvoNex error code to the French message shown to the user. DescriptionErreur switches
 * on a tErreurObvoNex value. User-facing conditions such as a wrong password, a missing, blocked
 * or empty token, or an expired date each get a readable sentence. The checks on token dates, the
 * application folder, the product code, the system clock and modification codes get only a generic
 * "critique" or "modification" label with a number. Any value without a case, tErr_ included, gets
 * the undefined-error text, and only that path uses the caller's extra description.
 */
using Microsoft.VisualBasic;
using Microsoft.VisualBasic.CompilerServices;
using System.Diagnostics.CodeAnalysis;
using System.Runtime.InteropServices;

namespace ObvoNex
{
    internal static class Erreurs
    {

        // ---------------------------
        // GESTION DES ERREURS
        // ---------------------------

        public static string DescriptionErreur(ref Erreurs.tErreurObvoNex NumErreur, [Optional, DefaultParameterValue("")] ref string strDescriptif)
        {
            // Every branch, including default, assigns this before break, so the single return at
            // the end always has a value.
            string DescriptionErreurRet;
            // NumErreur and strDescriptif are taken by ref but only read, so the caller's
            // variables come back unchanged.
            switch (NumErreur)
            {
                case Erreurs.tErreurObvoNex.tErr_Password:
                    {
                        DescriptionErreurRet = "Erreur de mot de passe";
                        break;
                    }

                case Erreurs.tErreurObvoNex.tErr_PathJeton:
                    {
                        DescriptionErreurRet = "Jeton introuvable dans le dossier spécifié";
                        break;
                    }

                case Erreurs.tErreurObvoNex.tErr_JetonMaster:
                    {
                        DescriptionErreurRet = "Jeton master";
                        break;
                    }

                case Erreurs.tErreurObvoNex.tErr_JetonBloque:
                    {
                        DescriptionErreurRet = "Jeton bloqué";
                        break;
                    }

                case Erreurs.tErreurObvoNex.tErr_JetonInactif:
                    {
                        DescriptionErreurRet = "Jeton inactif";
                        break;
                    }

                case Erreurs.tErreurObvoNex.tErr_JetonVide:
                    {
                        DescriptionErreurRet = "Jeton vide";
                        break;
                    }

                case Erreurs.tErreurObvoNex.tErr_DateLimiteDepasse:
                    {
                        DescriptionErreurRet = "Date limite d'exécution dépassée";
                        break;
                    }

                case Erreurs.tErreurObvoNex.tErr_DateCreationJeton:
                    {
                        // From here through tErr_ModifDateSystemRegistre the message hides the
                        // cause and shows only a number equal to the enum value, e.g.
                        // tErr_DateCreationJeton (10) gives "Erreur critique n°10" and
                        // tErr_ModifDateSystemRegistre (16) gives "Erreur critique n°16".
                        DescriptionErreurRet = "Erreur critique n°" + Conversions.ToString(10);
                        break;
                    }

                case Erreurs.tErreurObvoNex.tErr_DateModificationJeton:
                    {
                        DescriptionErreurRet = "Erreur critique n°" + Conversions.ToString(11);
                        break;
                    }

                case Erreurs.tErreurObvoNex.tErr_PathDossierAppli:
                    {
                        DescriptionErreurRet = "Erreur critique n°" + Conversions.ToString(12);
                        break;
                    }

                case Erreurs.tErreurObvoNex.tErr_CodeProduit:
                    {
                        DescriptionErreurRet = "Erreur critique n°" + Conversions.ToString(13);
                        break;
                    }

                case Erreurs.tErreurObvoNex.tErr_ModifDateSystem:
                    {
                        DescriptionErreurRet = "Erreur critique n°" + Conversions.ToString(14);
                        break;
                    }

                case Erreurs.tErreurObvoNex.tErr_ModifDateSystemJour:
                    {
                        DescriptionErreurRet = "Erreur critique n°" + Conversions.ToString(15);
                        break;
                    }

                case Erreurs.tErreurObvoNex.tErr_ModifDateSystemRegistre:
                    {
                        DescriptionErreurRet = "Erreur critique n°" + Conversions.ToString(16);
                        break;
                    }

                // Codes 17 to 20 describe problems locating the master token or the target folder,
                // and they get plain sentences rather than numbered labels.
                case Erreurs.tErreurObvoNex.tErr_JetonMasterIntrouvable:
                    {
                        DescriptionErreurRet = "Le jeton master est introuvable";
                        break;
                    }

                case Erreurs.tErreurObvoNex.tErr_DossierCibleIntrouvable:
                    {
                        DescriptionErreurRet = "Le dossier cible est introuvable";
                        break;
                    }

                case Erreurs.tErreurObvoNex.tErr_JetonDejaPresent:
                    {
                        DescriptionErreurRet = "Un jeton de protection existe déjà";
                        break;
                    }

                case Erreurs.tErreurObvoNex.tErr_PasDeLettreDeLecteur:
                    {
                        DescriptionErreurRet = "Le dossier cible n'a pas de lettre de lecteur. (lecteur réseau)";
                        break;
                    }

                case Erreurs.tErreurObvoNex.tErr_NumeroSerie:
                    {
                        // Codes 21 to 23 use a separate "modification" label, again numbered like
                        // the enum value, e.g. tErr_SommeDeControle gives "Erreur modification
                        // n°22".
                        DescriptionErreurRet = "Erreur modification n°" + Conversions.ToString(21);
                        break;
                    }

                case Erreurs.tErreurObvoNex.tErr_SommeDeControle:
                    {
                        DescriptionErreurRet = "Erreur modification n°" + Conversions.ToString(22);
                        break;
                    }

                case Erreurs.tErreurObvoNex.tErr_NumMAJ:
                    {
                        DescriptionErreurRet = "Erreur modification n°" + Conversions.ToString(23);
                        break;
                    }

                case Erreurs.tErreurObvoNex.tErr_JetonCibleIntrouvable:
                    {
                        DescriptionErreurRet = "Le jeton cible pour le transfert est introuvable";
                        break;
                    }

                case Erreurs.tErreurObvoNex.tErr_TransfertJetonPasActive:
                    {
                        DescriptionErreurRet = "Impossible de transférer un jeton qui n'a pas été activé au préalable !";
                        break;
                    }

                case Erreurs.tErreurObvoNex.tErr_JetonBloqueEtMemeCodeModif:
                    {
                        // Code 26 puts an explanation after a blank line made of two CRLF pairs,
                        // and its prefix reads "Erreur de modification" rather than the "Erreur
                        // modification" used for 21 to 23.
                        DescriptionErreurRet = "Erreur de modification n°" + Conversions.ToString(26) + "\r\n\r\nCe code de modification a déjà été utilisé avant d'être invalidé !";
                        break;
                    }

                // Reached for tErr_ (0) and for any integer cast to the enum that has no named
                // member, such as 7 or 9.
                default:
                    {
                        DescriptionErreurRet = "Erreur non définie !";
                        // Binary, case-sensitive comparison against the empty string; the extra
                        // text is appended on a new line only when it is not empty, e.g. "x"
                        // yields "Erreur non définie !" then CRLF then "x".
                        if (Operators.CompareString(strDescriptif, "", false) != 0)
                            DescriptionErreurRet = DescriptionErreurRet + "\r\n" + strDescriptif;
                        break;
                    }

            }

            return DescriptionErreurRet;
        }
        /// <summary>
        /// Error codes given to DescriptionErreur, each with an explicit value. The numbers inside
        /// the critical and modification messages are separate literals, so renumbering a member
        /// means changing its message literal too, or the code shown to the user will no longer
        /// match.
        /// </summary>
        public enum tErreurObvoNex
        {
            /// <summary>
            /// Has no case of its own, so it reports the undefined-error text together with any
            /// extra description.
            /// </summary>
            tErr_ = 0,
            tErr_Password = 1,
            tErr_PathJeton = 2,
            tErr_JetonMaster = 3,
            tErr_JetonBloque = 4,
            tErr_JetonInactif = 5,
            tErr_JetonVide = 6,
            /// <summary>
            /// No member has the value 7 or 9, so those values fall through to the default message.
            /// </summary>
            tErr_DateLimiteDepasse = 8,
            tErr_DateCreationJeton = 10,
            tErr_DateModificationJeton = 11,
            tErr_PathDossierAppli = 12,
            tErr_CodeProduit = 13,
            tErr_ModifDateSystem = 14,
            tErr_ModifDateSystemJour = 15,
            tErr_ModifDateSystemRegistre = 16,
            tErr_JetonMasterIntrouvable = 17,
            tErr_DossierCibleIntrouvable = 18,
            tErr_JetonDejaPresent = 19,
            tErr_PasDeLettreDeLecteur = 20,
            tErr_NumeroSerie = 21,
            tErr_SommeDeControle = 22,
            tErr_NumMAJ = 23,
            tErr_JetonCibleIntrouvable = 24,
            tErr_TransfertJetonPasActive = 25,
            tErr_JetonBloqueEtMemeCodeModif = 26
        }
    }
}
