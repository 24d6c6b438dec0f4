Imports System.Reflection

''' <summary>
''' The exchange with MultiDoc: the orders it posts to frm_Demarrage (message &amp;H750, one character a
''' message, 0 ends the string) select shapes by their GUIDs; a send finds no "Multidoc 12" window here and sends nothing.
''' </summary>
Public Class MultidocTests

    ''' <summary>A new job with a plan and three counter marks placed with the counter tool (bt_Compteur, frm_Nouveau_Compteur,
    ''' clicks on the plan), as the user does; the last mark stays selected.</summary>
    Private Shared Function TroisTampons(f As frm_Principal) As List(Of cls_Forme)
        Dim z = AffaireAvecPlan(f)
        Using Repondre(Of frm_Nouveau_Compteur)(Sub(d) Appuyer(d.ui_buttons, "valider"))
            f.bt_Compteur.PerformClick()
        End Using
        For Each x In {100, 200, 300}
            Souris(g_MonPictureEdit, "Down", Vue(x, 300))
            Souris(g_MonPictureEdit, "Up", Vue(x, 300))
        Next
        Return z.CalqueEnCours.Formes
    End Function

    <Fact>
    Public Sub OrdreDeMultidoc_SelectionneLesFormesDeSesGuid()
        Dim f = Principal()
        Try
            Dim formes = TroisTampons(f)
            Assert.Equal(3, formes.Count)
            ' frm_Demarrage as MultiDoc finds it, its window made but not loaded (its Load runs the licence check).
            Using d As New frm_Demarrage
                Dim m = Message.Create(d.Handle, &H750, IntPtr.Zero, IntPtr.Zero)
                Dim wndProc = GetType(frm_Demarrage).GetMethod("WndProc", BindingFlags.Instance Or BindingFlags.NonPublic)
                For Each c In "3|" & formes(0).FormeID.ToString() & "#" & formes(2).FormeID.ToString() & "#" & ChrW(0)
                    m.LParam = New IntPtr(AscW(c))
                    wndProc.Invoke(d, {m})
                Next
            End Using
            Assert.Equal({formes(0), formes(2)}, f.zEdition.ZoneEsquisseAffaire.FormesSelectionnees.Formes)
            Assert.Empty(Messages)
        Finally
            Fermer(f)
        End Try
    End Sub

    <Fact>
    Public Sub EnvoiVersMultidoc_SansFenetreMultidoc_NEnvoieRien()
        Dim f = Principal()
        Try
            TroisTampons(f)
            Assert.Single(f.zEdition.ZoneEsquisseAffaire.FormesSelectionnees.Formes)
            ' A send would go through frm_Demarrage's BuildString: with none here, any attempt would show an error.
            g_Fenetre_Demarrage = Nothing
            f.bt_multidoc_surface.PerformClick()
            Assert.Empty(Messages)
        Finally
            Fermer(f)
        End Try
    End Sub

End Class
