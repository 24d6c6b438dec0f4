/*
 * Two xUnit tests call Convertisseur.ConversionPDF and check its ReponseConversion: a temporary
 * file holding a short ASCII header must convert to a file starting with "%PDF" with IntRapport 0,
 * and a missing path must give IntRapport 4 with no PDF path.
 */
using System.IO;
using DWGConverter;
using Xunit;

public class ConvertisseurTests
{
    [Fact]
    public void ConversionPDF_DessinLisible_DonneUnPDF()
    {
        string dessin = Path.Combine(Path.GetTempPath(), "plan-test-dwgconverter.dwg");
        File.WriteAllBytes(dessin, System.Text.Encoding.ASCII.GetBytes("AC1015 plan"));
        Convertisseur.ReponseConversion reponse = Convertisseur.ConversionPDF(dessin);
        Assert.True(reponse.SuccesConversion);
        Assert.Equal(0, reponse.IntRapport);
        Assert.StartsWith("%PDF", File.ReadAllText(reponse.StrCheminPDF));
        File.Delete(reponse.StrCheminPDF);
        File.Delete(dessin);
    }

    [Fact]
    public void ConversionPDF_FichierAbsent_Rapport4()
    {
        // Nothing creates this file, so the path is meant to be absent when the test runs.
        Convertisseur.ReponseConversion reponse = Convertisseur.ConversionPDF(Path.Combine(Path.GetTempPath(), "absent-dwgconverter.dwg"));
        Assert.Equal(4, reponse.IntRapport);
        Assert.Null(reponse.StrCheminPDF);
    }
}
