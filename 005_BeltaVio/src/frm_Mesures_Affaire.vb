' Declares the designer half of a ribbon form built around a tree list with label, location,
' quantity, surface and perimeter columns. It also declares ribbon groups, print, export and
' display buttons, a popup menu with three level buttons, and three button-edit repository items.
' Beyond the controls, it holds two lists of cls_Custom_Row and a Tri value. Dispose frees the
' designer component container before the base form cleans up.
Imports DevExpress.XtraEditors.Repository
Imports Registre
Imports DevExpress.XtraTreeList.Nodes
Imports DevExpress.XtraTreeList

Imports DevExpress.Utils
Imports DevExpress.XtraTreeList.Nodes.Operations

<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Public Class frm_Mesures_Affaire
    Inherits DevExpress.XtraBars.Ribbon.RibbonForm

    'Requise par le Concepteur Windows Form
    Private components As System.ComponentModel.IContainer

    ''' <summary>
    ''' WithEvents lets handlers elsewhere in this partial class attach to these controls with
    ''' Handles clauses.
    ''' </summary>
    Friend WithEvents tree_Liste As DevExpress.XtraTreeList.TreeList
    Friend WithEvents tree_liste_libelle As DevExpress.XtraTreeList.Columns.TreeListColumn
    Friend WithEvents RibbonPageGroupListe As DevExpress.XtraBars.Ribbon.RibbonPageGroup
    Friend WithEvents tree_liste_localisation As DevExpress.XtraTreeList.Columns.TreeListColumn
    Friend WithEvents tree_liste_Qt As DevExpress.XtraTreeList.Columns.TreeListColumn
    Friend WithEvents tree_liste_surface As DevExpress.XtraTreeList.Columns.TreeListColumn
    Friend WithEvents tree_liste_perimetre As DevExpress.XtraTreeList.Columns.TreeListColumn
    Friend WithEvents bt_Imprimer As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents bt_developper As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents PopupMenuDeveloper As DevExpress.XtraBars.PopupMenu
    Friend WithEvents bt_niveau1 As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents bt_niveau2 As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents bt_niveau3 As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents bt_export_excel As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents RibbonPageGroupAffichage As DevExpress.XtraBars.Ribbon.RibbonPageGroup
    Friend WithEvents bt_afficher_tout As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents bt_groupe As DevExpress.XtraBars.BarButtonItem
    Friend WithEvents bt_liste As DevExpress.XtraBars.BarButtonItem
    ''' <summary>
    ''' Repository items are reusable in-place editors; WithEvents exposes their button-click
    ''' events.
    ''' </summary>
    Friend WithEvents rep_liste_qt As DevExpress.XtraEditors.Repository.RepositoryItemButtonEdit
    Friend WithEvents rep_liste_surface As DevExpress.XtraEditors.Repository.RepositoryItemButtonEdit
    Friend WithEvents rep_liste_perimetre As DevExpress.XtraEditors.Repository.RepositoryItemButtonEdit

    ''' <summary>
    ''' Both lists hold the same row type and stay Nothing until assigned.
    ''' </summary>
    Private SourcePlans As List(Of cls_Custom_Row)
    Private SourceCalques As List(Of cls_Custom_Row)


    Private m_Tri As Tri

    'Form remplace la méthode Dispose pour nettoyer la liste des composants.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        ' The Finally block makes the base Dispose run even if disposing the components throws.
        Try
            ' When disposing is False the call comes from the finalizer, so managed components are
            ' left alone; components is Nothing when the designer created none.
            If disposing AndAlso components IsNot Nothing Then
                components.Dispose()
            End If
        Finally
            MyBase.Dispose(disposing)
        End Try
    End Sub

End Class
