/*
 * Tests three parts of ObvoNex: the text Erreurs.DescriptionErreur builds for chosen error
 * numbers, SimpleCrypt undoing itself, and Protection.Executer refusing a folder that holds a
 * token file.
 */
using System.IO;
using Xunit;

namespace ObvoNex.Tests
{
    public class ObvoNexTests
    {
        /// <summary>
        /// Each row casts an integer to tErreurObvoNex; 0 and 7 both give the generic text, and a
        /// non-empty descriptif is appended after a CRLF.
        /// </summary>
        [Theory]
        [InlineData(2, "", "Jeton introuvable dans le dossier spécifié")]
        [InlineData(8, "", "Date limite d'exécution dépassée")]
        [InlineData(12, "", "Erreur critique n°12")]
        [InlineData(26, "", "Erreur de modification n°26\r\n\r\nCe code de modification a déjà été utilisé avant d'être invalidé !")]
        [InlineData(0, "", "Erreur non définie !")]
        [InlineData(7, "détail", "Erreur non définie !\r\ndétail")]
        public void DescriptionErreur_DonneLeTexteDuCas(int intErreur, string strDescriptif, string strAttendu)
        {
            var NumErreur = (Erreurs.tErreurObvoNex)intErreur;
            Assert.Equal(strAttendu, Erreurs.DescriptionErreur(ref NumErreur, ref strDescriptif));
        }

        [Fact]
        public void SimpleCrypt_DeuxFois_RendLeTexte()
        {
            // Applying SimpleCrypt twice restores the input, so one call both encrypts and
            // decrypts.
            string strCrypte = Crypt_Mich.SimpleCrypt("Quantiplan 6.0");

            Assert.NotEqual("Quantiplan 6.0", strCrypte);
            Assert.Equal("Quantiplan 6.0", Crypt_Mich.SimpleCrypt(strCrypte));
        }

        // A token file in the folder is refused too: the project gives no token format.
        [Fact]
        public void Executer_AvecUnFichierJeton_Refuse()
        {
            string strDossier = Path.Combine(Path.GetTempPath(), Path.GetRandomFileName());
            Directory.CreateDirectory(strDossier);
            try
            {
                // An empty file with the token extension is enough to move Executer from
                // tErr_PathJeton to tErr_JetonInactif.
                File.WriteAllText(Path.Combine(strDossier, "Quantiplan" + Declarations.EXTENSION_JETON), "");
                // Valeur starts at 8, so the assertion below shows Executer resets it to 0.
                var Param = new Protection.sParametres { CodeProduit = "Quantiplan", PathDossierAppli = strDossier, Valeur = 8 };

                Param = new Protection().Executer(Protection.TypeAction.LectureCleLogiciel, Param);

                Assert.Equal(0, Param.Valeur);
                Assert.Equal(Protection.TypeEtatJeton.JetonInvalide, Param.EtatJeton);
                Assert.Equal((double)Erreurs.tErreurObvoNex.tErr_JetonInactif, Param.ErreurNum);
                Assert.Equal("Jeton inactif", Param.ErreurDescription);
            }
            finally
            {
                Directory.Delete(strDossier, true);
            }
        }
    }
}
