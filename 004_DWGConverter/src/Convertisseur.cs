/*
 * Converts a drawing file to PDF by running an external converter executable that sits beside the
 * application, then reading the numeric status the converter writes to a log file in the same
 * folder. ConversionPDF packs that status, the requested PDF path and a success flag into a
 * ReponseConversion. Status 4 is set locally when the input or the executable is missing, and
 * codes 0 to 3 come from the log.
 */
using System;
using System.Diagnostics;
using System.IO;
using System.Windows.Forms;

namespace DWGConverter
{
    public class Convertisseur
    {
        // Structure pour retourner plusieurs valeurs à la fois
        public struct ReponseConversion
        {
            /// <summary>
            /// Path the converter was told to write to; it is filled even when the status is
            /// nonzero, and null only for status 4.
            /// </summary>
            public string StrCheminPDF;
            public int IntRapport;
            /// <summary>
            /// True only when the log reads 0.
            /// </summary>
            public bool SuccesConversion;
        }

        public static ReponseConversion ConversionPDF(string _Chemin)
        {
            // All fields start at their defaults (null, 0, false), so any path that does not set
            // SuccesConversion reports failure.
            ReponseConversion reponse = new ReponseConversion();

            try
            {
                string exePath = Path.Combine(Application.StartupPath, "AcmeCadConverter.exe");

                // Both the input drawing and the converter must exist; otherwise the method
                // returns status 4 without starting anything.
                if (My.MyProject.Computer.FileSystem.FileExists(_Chemin) && My.MyProject.Computer.FileSystem.FileExists(exePath))
                {
                    using (var myProcess = new Process())
                    {
                        myProcess.StartInfo.RedirectStandardOutput = true;
                        myProcess.StartInfo.UseShellExecute = false;
                        myProcess.StartInfo.CreateNoWindow = true;
                        myProcess.StartInfo.FileName = exePath;

                        // Changement du .tmp par un .pdf à la base.
                        string cheminTemp = Path.GetTempFileName();
                        // GetTempFileName creates an empty uniquely named file, and only the
                        // extension is swapped, so C:\Temp\tmpA1.tmp becomes C:\Temp\tmpA1.pdf as
                        // the output target.
                        string StrCheminData_BD = Path.ChangeExtension(cheminTemp, ".pdf");

                        // The log path follows /l and the output path follows /d, and the input
                        // comes last; each path is quoted so folders with spaces stay one
                        // argument.
                        myProcess.StartInfo.Arguments = "/r /l \"" + Path.Combine(Application.StartupPath, "LogConvertisseur.txt") + "\" /e /a -2 /f 105 /key YOUR_CONVERTER_LICENSE_KEY /d \"" + StrCheminData_BD + "\" \"" + _Chemin + "\"";

                        myProcess.Start();
                        myProcess.WaitForInputIdle();

                        // Each pass waits up to 45 seconds; choosing Retry waits another 45
                        // seconds, and any other answer closes or kills the process, after which
                        // HasExited ends the loop.
                        while (!myProcess.HasExited)
                        {
                            if (!myProcess.WaitForExit(45000) && MessageBox.Show(
                                "Le convertisseur de fichier vectoriel semble de plus répondre.",
                                "Pas de réponse",
                                MessageBoxButtons.RetryCancel,
                                MessageBoxIcon.Question,
                                MessageBoxDefaultButton.Button2) != DialogResult.Retry)
                            {
                                if (myProcess.Responding)
                                {
                                    myProcess.CloseMainWindow();
                                }
                                else
                                {
                                    myProcess.Kill();
                                }
                            }
                        }

                        // The log is read only after the process has exited, and its whole text is
                        // parsed as one number.
                        string StrEtatSortie = My.MyProject.Computer.FileSystem.ReadAllText(Path.Combine(Application.StartupPath, "LogConvertisseur.txt"));

                        if (Microsoft.VisualBasic.CompilerServices.Conversions.ToDouble(StrEtatSortie) == 0)
                        {
                            Console.WriteLine("L'opération est un succès et le fichier PDF se trouve en " + StrCheminData_BD + " (Code rapport 0)");
                            reponse.SuccesConversion = true;
                        }
                        else if (Microsoft.VisualBasic.CompilerServices.Conversions.ToDouble(StrEtatSortie) == 1)
                        {
                            Console.WriteLine("L'opération a échouée à cause d'une mémoire insuffisante (Code rapport 1)");
                        }
                        else if (Microsoft.VisualBasic.CompilerServices.Conversions.ToDouble(StrEtatSortie) == 2)
                        {
                            Console.WriteLine("Le dessin a échoué (Code rapport 2");
                        }
                        else if (Microsoft.VisualBasic.CompilerServices.Conversions.ToDouble(StrEtatSortie) == 3)
                        {
                            Console.WriteLine("L'ouverture du fichier a échouée (Code rapport 3)");
                        }

                        // The same log text gives the integer status, so a caller can tell the
                        // failure codes 1 to 3 apart.
                        reponse.IntRapport = Microsoft.VisualBasic.CompilerServices.Conversions.ToInteger(StrEtatSortie);
                        reponse.StrCheminPDF = StrCheminData_BD;
                        return reponse;
                    }
                }
                else
                {
                    reponse.IntRapport = 4;
                    reponse.StrCheminPDF = null;
                    Console.WriteLine("Le fichier est invalide (Code rapport 4)");
                    return reponse;
                }
            }
            catch (System.ComponentModel.Win32Exception)
            {
                // Process.Start raises this when the executable cannot be launched.
                Console.WriteLine("AcmeCADConverter est introuvable");
            }

            // Reached only after that exception; IntRapport is 0 here, so callers must check
            // SuccesConversion rather than the code alone.
            return default(ReponseConversion);
        }
    }
}
