Imports DevExpress.XtraBars.Ribbon

''' <summary>The main window, created behind the licence check as frm_Demarrage does.</summary>
Public Class DemarrageTests

    <Fact>
    Public Sub LaFenetrePrincipaleMontreSonRubanSansAffaire()
        Dim f = Principal()
        Try
            ' The window under test must be the very instance held in g_Fenetre_General.
            Assert.Same(f, g_Fenetre_General)
            ' Single fails unless exactly one ribbon is among the window's direct controls.
            Dim ruban = f.Controls.OfType(Of RibbonControl)().Single()
            Dim outils = ruban.Pages.Single(Function(p) p.Name = "RibbonPageOutils")
            Dim espace = ruban.PageCategories.Single(Function(c) c.Name = "RibbonPageCategoryWorkSpace")
            Dim edition = espace.Pages.Single(Function(p) p.Name = "RibbonPageEsquisse")
            ' The workspace pages only show with a job open.
            Assert.False(espace.Visible)
            Assert.True(outils.Visible)
            For Each nom In {"bt_surface", "bt_enregistrer"}
                ' Links from all the page's groups are flattened, so Single fails if the button is
                ' missing or linked twice.
                Dim lien = edition.Groups.SelectMany(Function(g) g.ItemLinks.Cast(Of DevExpress.XtraBars.BarItemLink)()).Single(Function(l) l.Item.Name = nom)
                Assert.True(lien.Item.Enabled)
            Next
            Assert.False(f.AffaireOuverte)
            Assert.Equal("Quantiplan", f.Text)
            Assert.Empty(Messages)
        Finally
            ' Closing in Finally means a failed assertion still closes the window before the next
            ' test.
            Fermer(f)
        End Try
    End Sub

End Class
