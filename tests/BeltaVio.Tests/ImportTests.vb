Imports System.IO

''' <summary>A PDF or DWG plan imported into the job through frm_ImportPDF.</summary>
Public Class ImportTests

    <Fact>
    Public Sub UnPDFDeDeuxPagesDonneLaPageChoisieCommePlan()
        Dim f = Principal()
        Try
            Dim ze = NouvelleAffaire(f)
            Dim pdf = Path.Combine(Dossier(), "Coupe.pdf")
            EcrirePDF(pdf)
            Dim listees As List(Of PagePDF) = Nothing
            ' Page 2 is ticked, as a click on its tile does.
            Using Importer(Sub(d)
                               listees = Enumerable.Range(0, 3).Select(Function(i) TryCast(d.explorer_PDF.GetRow(i), PagePDF)).ToList()
                               d.MesPagesPdf.MesPages(1).Importer = True
                           End Sub)
                ze.AjouterPlans({pdf})
            End Using
            Assert.Equal({1, 2}, listees.Take(2).Select(Function(p) p.NumeroPage))
            Assert.Null(listees(2))
            ' The tiles are the pages scaled to 256 on their longer side: page 1 is portrait, page 2 landscape.
            Assert.Equal(256, listees(0).Thumb.Height)
            Assert.Equal(256, listees(1).Thumb.Width)
            Dim plan = ze.Affaire.Plans.Single()
            ' Page 2 at full size: landscape, with the black square in its lower left quarter.
            Using img As New Bitmap(plan.FullName)
                Assert.True(img.Width > img.Height)
                Assert.True(img.GetPixel(img.Width \ 4, img.Height * 3 \ 4).GetBrightness() < 0.2)
                Assert.True(img.GetPixel(img.Width * 3 \ 4, img.Height \ 4).GetBrightness() > 0.8)
            End Using
            ' The same page imported again takes the first free suffix.
            Using Importer(Sub(d) d.MesPagesPdf.MesPages(1).Importer = True)
                ze.AjouterPlans({pdf})
            End Using
            Assert.Equal({"Coupe (Page 2)", "Coupe (Page 2)(1)"}, ze.Affaire.Plans.Select(Function(p) p.Nom))
            Assert.Empty(Messages)
        Finally
            Fermer(f)
        End Try
    End Sub

    <Fact>
    Public Sub UnDessinDWGPasseParLeConvertisseurEtDevientUnPlan()
        Dim f = Principal()
        Try
            Dim ze = NouvelleAffaire(f)
            Dim dwg = Path.Combine(Dossier(), "plan.dwg")
            File.WriteAllText(dwg, "AC1015")
            Dim pages = 0
            Using Importer(Sub(d)
                               pages = d.MesPagesPdf.MesPages.Count
                               Appuyer(d.buttons, "selectall")
                           End Sub)
                ze.AjouterPlans({dwg})
            End Using
            Assert.Equal(1, pages)
            Dim plan = ze.Affaire.Plans.Single()
            Assert.EndsWith(" (Page 1)", plan.Nom)
            Using img As New Bitmap(plan.FullName)
                Assert.True(img.Height > img.Width) ' the converter's A4 portrait page
            End Using
            Assert.Empty(Messages)
        Finally
            Fermer(f)
        End Try
    End Sub

    ''' <summary>Answers frm_ImportPDF once its pages are listed: runs the action, then presses its import button.</summary>
    Private Function Importer(action As Action(Of frm_ImportPDF)) As Timer
        Dim t As Timer = Nothing
        t = Repondre(Of frm_ImportPDF)(Sub(d)
                                           If d.MesPagesPdf Is Nothing OrElse Not d.buttons.Enabled Then
                                               t.Start()
                                               Return
                                           End If
                                           action(d)
                                           Appuyer(d.buttons, "valider")
                                       End Sub)
        Return t
    End Function

    ''' <summary>A two-page PDF: page 1 portrait 200 x 300 pt, blank; page 2 landscape 300 x 200 pt with a black
    ''' 150 x 100 square in its lower left corner.</summary>
    Private Sub EcrirePDF(chemin As String)
        Dim flux = "0 0 150 100 re f"
        Dim objets = {"<< /Type /Catalog /Pages 2 0 R >>", "<< /Type /Pages /Kids [3 0 R 4 0 R] /Count 2 >>",
            "<< /Type /Page /Parent 2 0 R /MediaBox [0 0 200 300] >>",
            "<< /Type /Page /Parent 2 0 R /MediaBox [0 0 300 200] /Contents 5 0 R >>",
            "<< /Length " & flux.Length & " >>" & vbLf & "stream" & vbLf & flux & vbLf & "endstream"}
        Dim pdf As New Text.StringBuilder("%PDF-1.4" & vbLf)
        Dim positions As New List(Of Integer)
        For i = 0 To objets.Length - 1
            positions.Add(pdf.Length)
            pdf.Append(i + 1 & " 0 obj" & vbLf & objets(i) & vbLf & "endobj" & vbLf)
        Next
        Dim xref = pdf.Length
        pdf.Append("xref" & vbLf & "0 6" & vbLf & "0000000000 65535 f " & vbLf)
        positions.ForEach(Sub(p) pdf.Append(p.ToString("D10") & " 00000 n " & vbLf))
        pdf.Append("trailer" & vbLf & "<< /Size 6 /Root 1 0 R >>" & vbLf & "startxref" & vbLf & xref & vbLf & "%%EOF" & vbLf)
        File.WriteAllText(chemin, pdf.ToString())
    End Sub

End Class
