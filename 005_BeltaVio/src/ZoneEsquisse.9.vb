' Handles redo on the current plan, keeps the undo/redo buttons' enabled state and tooltip labels
' in step with that plan, and reloads the localisation list from the project. Redo swaps the
' selection for the plan's redo result, then resyncs measures, view, labels and the modified flag
' before repainting.
Imports System.Drawing.Drawing2D
Imports Outlook = Microsoft.Office.Interop.Outlook


Partial Public Class ZoneEsquisse
    Inherits System.Windows.Forms.UserControl


    Public Sub ReDo()
        Try


            ' Empties the selection before the plan changes, so the next call selects only what
            ' Redo returns.
            FormesSelectionnees.NouvelleSelection(Nothing, True)

            'Redo du plan
            FormesSelectionnees.NouvelleSelection(PlanEnCours.Redo(), True)

            'Mis à jour
            GestionnaireMesures.SetPlan(PlanEnCours)
            ChangementVue()

            'Actualisation du texte du Undo
            ModifierLibelleActionDoUndo()

            'Maj affaire
            Affaire.Modifiee = True

            ' Repaints last, once plan, view and selection are all updated.
            g_MonPictureEdit.Refresh()

        Catch ex As Exception
            MessageErreur(ex.Message, "ZoneEsquisse", "ReDo", MessageBoxIcon.Hand, Nothing)

        End Try
    End Sub




    ''' <summary> 
    ''' Mise à jour des libellés du Undo / du ReDo
    ''' </summary>
    ''' <remarks></remarks>
    Public Sub ModifierLibelleActionDoUndo()
        Try


            'Undo
            g_Fenetre_General.bt_UnDO.Enabled = PlanEnCours.CanUndo
            ' TryCast gives Nothing if item 3 isn't a ToolTipTitleItem; setting Text then raises
            ' an exception that the Catch reports.
            TryCast(g_Fenetre_General.bt_UnDO.SuperTip.Items(3), DevExpress.Utils.ToolTipTitleItem).Text = PlanEnCours.LibelleUndo

            'Redo
            g_Fenetre_General.bt_ReDO.Enabled = PlanEnCours.CanRedo
            TryCast(g_Fenetre_General.bt_ReDO.SuperTip.Items(3), DevExpress.Utils.ToolTipTitleItem).Text = PlanEnCours.LibelleRedo


        Catch ex As Exception
            MessageErreur(ex.Message, "ModifierLibelleActionDoUndo", "ReDo", MessageBoxIcon.Hand, Nothing)

        End Try
    End Sub


    Public Sub ChargerCompletion()

        Try

            'maj Localisations 
            Dim nouvellesLocalisations As ICollection = CType(Me.Affaire.Localisations, ICollection)
            ' Clearing before AddRange replaces the list, so repeated calls add no duplicates.
            Me.GestionnaireMesures.rep_Localisations.Items.Clear()
            Me.GestionnaireMesures.rep_Localisations.Items.AddRange(nouvellesLocalisations)

        Catch ex As Exception
            MessageErreur(ex.Message, "ZoneEsquisse", "ChargerCompletion", MessageBoxIcon.Hand, Nothing)

        End Try
    End Sub

End Class
