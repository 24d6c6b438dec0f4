Option Explicit On
Option Strict On
Option Infer Off

Imports System.Xml.Linq
Imports System.Drawing.Imaging
Imports System.Runtime.InteropServices
Imports DevExpress.XtraEditors
Imports DevExpress.XtraBars.Ribbon
Imports DevExpress.XtraBars
Imports System.ComponentModel
Imports Chilkat
Imports System.IO

''' <summary>
''' One open affair. It owns a temporary workspace folder under g_WorkSpaceDirectory that is
''' extracted from and zipped back into the .plex file, and several of its setters update the main
''' window title.
''' </summary>
Public Class cls_Sauvegarde

   Private _NomAffaire As String
   ''' <summary>
   ''' Le nom de l'affaire.
   ''' </summary>
   ''' <returns>Renvoie le nom de l'affaire.</returns>
   Public Property NomAffaire As String
      Set(value As String)
         _NomAffaire = value
      End Set
      Get
         Return _NomAffaire
      End Get
   End Property

   Private _Description As String
   ''' <summary>
   ''' La descritpion de l'affaire.
   ''' </summary>
   ''' <returns>Renvoie la descritpion de l'affaire.</returns>
   Public Property Description As String
      Set(value As String)
         _Description = value
      End Set
      Get
         Return _Description
      End Get
   End Property

   Private m_PathSauvegarde As String
   ''' <summary>
   ''' Chemin de la sauvegarde (Worspace) (.plex).
   ''' </summary>
   ''' <returns>Renvoie le chemin de la sauvegarde.</returns>
   Public Property PathSauvegarde As String
      Set(value As String)
         m_PathSauvegarde = value
         ' Setting the path also renames the main window's title.
         Declarations.g_Fenetre_General.TitreAffaire = System.IO.Path.GetFileName(value)
      End Set
      Get
         Return m_PathSauvegarde
      End Get
   End Property

   Private _PathWorkSpace As String
   ''' <summary>
   ''' Chemin du WorkSpace de l'affaire.
   ''' </summary>
   ''' <returns>Renvoie le chemin du Workspace.</returns>
   Public Property PathWorkSpace As String
      Set(value As String)
         _PathWorkSpace = value
      End Set
      Get
         Return _PathWorkSpace
      End Get
   End Property

   ''' <summary>
   ''' Chemin du fichier Donnees.xml
   ''' </summary>
   Public ReadOnly Property PathDonnees As String
      Get
         Return PathWorkSpace & "\Donnees.xml"
      End Get
   End Property

   ''' <summary>
   ''' Chemin du sous-doissier Plans de l'emplacement sauvegardé.
   ''' </summary>
   Public ReadOnly Property PathDossierPlans As String
      Get
         Return IO.Path.Combine(PathWorkSpace, "Plans")
      End Get
   End Property

   Private _MaDate As Date
   ''' <summary>
   ''' Renvoie la date de dernière modification.
   ''' </summary>
   ''' <returns>Renvoie la date.</returns>
   Public Property MaDate As Date
      Set(value As Date)
         _MaDate = value
      End Set
      Get
         Return _MaDate
      End Get
   End Property

   Private _Plans As List(Of cls_Plan)
   ''' <summary>
   ''' Liste des plans chargés.
   ''' </summary>
   ''' <returns>Renvoie la liste des plans chargés.</returns>
   Public Property Plans As List(Of cls_Plan)
      Set(value As List(Of cls_Plan))
         _Plans = value
      End Set
      Get
         Return _Plans
      End Get
   End Property

   Private _Mesures As List(Of cls_Mesure)
   ''' <summary>
   ''' Liste des mesures chargées de l'affaire.
   ''' </summary>
   ''' <returns>Renvoie la liste des mesures.</returns>
   Public Property Mesures As List(Of cls_Mesure)
      Set(value As List(Of cls_Mesure))
         _Mesures = value
      End Set
      Get
         Return _Mesures
      End Get
   End Property

   ''' <summary>
   ''' Renvoie le plan actif de l'affaire. Nothing si aucun plan n'est sélectionné.
   ''' </summary>
   ''' <returns>Renvoie le plan actif de l'affaire.</returns>
   Public ReadOnly Property ActivePlan As cls_Plan
      Get
         ' SetPlanActif keeps at most one plan flagged. If several were flagged, the first in list
         ' order wins.
         Return Plans.FirstOrDefault(Function(p) p.ActivePlan)
      End Get
   End Property

   ''' <summary>
   ''' Renvoie toutes les surfaces de l'affaire.
   ''' </summary>
   ''' <returns>Renvoie la liste des surfaces de l'affaire.</returns>
   Public ReadOnly Property Surfaces As List(Of cls_Surface)
      Get
         Dim listeSurface As New List(Of cls_Surface)
         ' The type must match exactly, so subclasses are left out. Each call returns a new list,
         ' and editing it does not change Mesures.
         Me.Mesures.FindAll(Function(m) m.GetType = GetType(cls_Surface)).ForEach(Sub(surf) listeSurface.Add(CType(surf, cls_Surface)))
         Return listeSurface
      End Get
   End Property

   ''' <summary>
   ''' Renvoie tous les perimètres de l'affaire.
   ''' </summary>
   ''' <returns>Renvoie la liste des perimètres de l'affaire.</returns>
   Public ReadOnly Property Perimetres As List(Of cls_Perimetre)
      Get
         Dim listePerimetre As New List(Of cls_Perimetre)
         Me.Mesures.FindAll(Function(m) m.GetType = GetType(cls_Perimetre)).ForEach(Sub(peri) listePerimetre.Add(CType(peri, cls_Perimetre)))
         Return listePerimetre
      End Get
   End Property

   ''' <summary>
   ''' Renvoie toutes les distances de l'affaire.
   ''' </summary>
   ''' <returns>Renvoie la liste des distances de l'affaire.</returns>
   Public ReadOnly Property Distances As List(Of cls_Distance)
      Get
         Dim listeDistances As New List(Of cls_Distance)
         Me.Mesures.FindAll(Function(m) m.GetType = GetType(cls_Distance)).ForEach(Sub(dist) listeDistances.Add(CType(dist, cls_Distance)))
         Return listeDistances
      End Get
   End Property

   ''' <summary>
   ''' Renvoie tous les compteurs de l'affaire
   ''' </summary>
   ''' <returns>Renvoie la liste des compteurs de l'affaire.</returns>
   Public ReadOnly Property Compteurs As List(Of cls_Compteur)
      Get
         Dim listeCompteurs As New List(Of cls_Compteur)
         Me.Mesures.FindAll(Function(m) m.GetType = GetType(cls_Compteur)).ForEach(Sub(cpt) listeCompteurs.Add(CType(cpt, cls_Compteur)))
         Return listeCompteurs
      End Get
   End Property

   Private _Version As String
   ''' <summary>
   ''' La version de Quantiplan utilisée pour créer la sauvegarde.
   ''' </summary>
   ''' <returns>Renvoie la version utilisée.</returns>
   Public Property Version As String
      Set(value As String)
         _Version = value
      End Set
      Get
         Return _Version
      End Get
   End Property

   Private m_Modifiee As Boolean
   ''' <summary>
   ''' Valeur qui détermine si l'affaire a été récemment modifiée.
   ''' La modification du flag entraine une mise à jour du nom du titre principal de la fenetre principal ('Fenetre_General').
   ''' </summary>
   ''' <returns>Renvoie True si modifiée, False sinon.</returns>
   Public Property Modifiee As Boolean
      Set(value As Boolean)
         m_Modifiee = value
         If m_Modifiee Then
            ' A String that is Nothing compares equal to String.Empty in Visual Basic. So an
            ' affair that was never saved gets the "(Nouvelle affaire)" title here, and the dialog
            ' in EnregistrerSauvegarde.
            If PathSauvegarde <> String.Empty Then
               Declarations.g_Fenetre_General.TitreAffaire = System.IO.Path.GetFileName(PathSauvegarde) & " *"
            Else
               Declarations.g_Fenetre_General.TitreAffaire = Me.NomAffaire & " - (Nouvelle affaire)"
            End If
         Else
            Try
               Dim result As String = System.IO.Path.GetFileName(PathSauvegarde) & "  -  Enregistré"
               ' Uri throws on an empty or relative path. The Catch then falls back to the title
               ' without the location.
               Dim Ressource As New Uri(PathSauvegarde)
               If Ressource.IsUnc Then
                  result &= " dans \\" & Ressource.Host
               Else
                  result &= " dans ce PC"
               End If
               Declarations.g_Fenetre_General.TitreAffaire = result
            Catch ex As Exception
               Declarations.g_Fenetre_General.TitreAffaire = System.IO.Path.GetFileName(PathSauvegarde) & "  -  Enregistré"
            End Try
         End If
      End Set
      Get
         Return m_Modifiee
      End Get
   End Property

   Private _Auteur As String

   Public Property Auteur As String
      Set(value As String)
         _Auteur = value
      End Set
      Get
         Return _Auteur
      End Get
   End Property

   Private _LastWorker As String
   ''' <summary>
   ''' Dernier utilisateur ayant enregistré la derniere version.
   ''' </summary>
   Public Property LastWorker As String
      Set(value As String)
         _LastWorker = value
      End Set
      Get
         Return _LastWorker
      End Get
   End Property
   ''' <summary>
   ''' Liste des localisations de l'affaire.
   ''' </summary>
   ''' <returns>Renvoie la liste des localisations.</returns>
   Public ReadOnly Property Localisations As List(Of String)
      Get
         Dim result As New List(Of String)
         ' Each localisation appears once, in sorted order, gathered from every shape of every
         ' layer of every plan.
         Plans.ForEach(Sub(plan)
                          plan.Calques.ForEach(Sub(calque)
                                                  calque.Formes.ForEach(Sub(shape)
                                                                           If Not result.Contains(shape.Localisation) Then
                                                                              result.Add(shape.Localisation)
                                                                           End If
                                                                        End Sub)
                                               End Sub)
                       End Sub)
         result.Sort()
         Return result
      End Get
   End Property


   ''' <summary>
   ''' Contructeur d'une nouvelle sauvegarde (affaire) ou ouverture d'une affaire existante.
   ''' </summary>
   ''' <param name="_pathSauvegarde">Chemin de la sauvegarde (fichier .plex) dans le cas d'une ouverture de sauvegarde existante.</param>
   Public Sub New(Optional _pathSauvegarde As String = "")
      Try
         Me.Plans = New List(Of cls_Plan)
         Me.Mesures = New List(Of cls_Mesure)
         ' The global refers to the same list instance, so anything added to Mesures is seen
         ' through g_Liste_Mesures as well.
         Declarations.g_Liste_Mesures = Me.Mesures
         Description = ""
         If _pathSauvegarde = "" Then
            'Cas d'une nouvelle affaire
            NouvelleAffaire()
            Modifiee = True
         Else
            'Cas de l'ouverture d'une affaire existante
            OuvrirAffaire(_pathSauvegarde)
            ' OuvrirAffaire reports its own errors, so this line also runs after a failed open.
            Modifiee = False
         End If
      Catch ex As Exception
         Fonctions.MessageErreur(ex.Message, "cls_Sauvegarde", "Constructeur", MessageBoxIcon.Hand, Nothing)
      End Try
   End Sub

   Public Sub NouvelleAffaire()
      Try
         ' The name has one-second resolution. A second new affair created within the same second
         ' finds the folder already there; after the message it reuses that folder.
         Dim nom As String = "Nouvelle Affaire" & " (" & DateTime.Now.Day & "-" & DateTime.Now.Month & "-" & DateTime.Now.Year & " à " & DateTime.Now.Hour & "h" & DateTime.Now.Minute & "min" & DateTime.Now.Second & ")"
         Dim dir As DirectoryInfo
         dir = New DirectoryInfo(g_WorkSpaceDirectory.FullName & "\" & nom)
         If dir.Exists Then
            MsgBox("Erreur RepertoireProjet deja Existant - WorkSpace Temp")
         Else
            dir.Create()
         End If
         Me.PathWorkSpace = dir.FullName
         ' The Plans subfolder must exist before any import, since ImportImage and
         ' PlanDansWorkSpace work inside it.
         dir.CreateSubdirectory("Plans")
         Me.Version = Application.ProductVersion
         Me.MaDate = Now
         Me.Auteur = System.Environment.UserName
         Me.LastWorker = System.Environment.UserName
      Catch ex As Exception
         Fonctions.MessageErreur(ex.Message, "cls_Sauvegarde", "NouveauProjet", MessageBoxIcon.Hand, Nothing)
      End Try
   End Sub

   Public Sub OuvrirAffaire(ByVal path As String)
      Try
         ' This is set before extraction and fires the window-title update. It is cleared again
         ' below if opening fails.
         Me.PathSauvegarde = path
         Dim nom As String = IO.Path.GetFileNameWithoutExtension(path)
         Dim dir As IO.DirectoryInfo = New IO.DirectoryInfo(g_WorkSpaceDirectory.FullName & "\" & nom)
         ' Picks the first free suffix so that the same .plex can be opened twice without sharing
         ' a workspace. If "Affaire" and "Affaire(1)" exist, "Affaire(2)" is used.
         If dir.Exists Then
            Dim i As Integer = 1
            While IO.Directory.Exists(g_WorkSpaceDirectory.FullName & "\" & nom & "(" & i & ")")
               i += 1
            End While
            dir = New IO.DirectoryInfo(g_WorkSpaceDirectory.FullName & "\" & nom & "(" & i & ")")
         End If
         dir.Create()
         Using ExtractZip As New Chilkat.Zip
            ' The archive is checked before anything is extracted. If any entry would land outside
            ' the folder, nothing is written and the open is reported as failed.
            If ExtractZip.OpenZip(path) = True AndAlso EntreesDansDossier(ExtractZip, dir.FullName) Then
               If ExtractZip.Extract(dir.FullName) = True Then
                  Me.PathWorkSpace = dir.FullName
                  If Me.PathDonnees <> String.Empty Then
                     If System.IO.File.Exists(Me.PathDonnees) Then
                        PreparerSauvegarde(XDocument.Load(Me.PathDonnees).Element("Sauvegarde"))
                     End If
                  End If
               End If
            End If
         End Using
         If Me.PathWorkSpace <> dir.FullName Then
            ' The affair falls back to the empty folder and to no saved location, so that a later
            ' save asks for a location instead of writing over the archive.
            Me.PathWorkSpace = dir.FullName
            Me.PathSauvegarde = String.Empty
            Throw New IO.InvalidDataException("Impossible d'ouvrir l'affaire " & path)
         End If
      Catch ex As Exception
         Fonctions.MessageErreur(ex.Message, "cls_Sauvegarde", "OuvrirProjet", MessageBoxIcon.Hand, Nothing)
      End Try
   End Sub

   ''' <summary>
   ''' Vérifie que chaque entrée de l'archive se place à l'intérieur du dossier d'extraction.
   ''' </summary>
   Private Function EntreesDansDossier(zip As Chilkat.Zip, dossier As String) As Boolean
      ' The root always ends with a separator, so a sibling such as "Affaire2" cannot pass the
      ' prefix test meant for "Affaire". GetFullPath resolves ".." segments before the comparison,
      ' so an entry that climbs out of the folder fails it.
      Dim racine As String = System.IO.Path.GetFullPath(dossier).TrimEnd(System.IO.Path.DirectorySeparatorChar) & System.IO.Path.DirectorySeparatorChar
      For i As Integer = 0 To zip.NumEntries - 1
         Dim entree As Chilkat.ZipEntry = zip.GetEntryByIndex(i)
         ' One unreadable entry rejects the whole archive rather than skipping that entry.
         If entree Is Nothing Then Return False
         Dim cible As String = System.IO.Path.GetFullPath(System.IO.Path.Combine(racine, entree.FileName))
         ' The comparison ignores case, as Windows paths do.
         If Not cible.StartsWith(racine, StringComparison.OrdinalIgnoreCase) Then Return False
      Next
      Return True
   End Function

   ''' <summary>
   ''' Renvoie une sauvegarde à parir d'un objet XElement.
   ''' </summary>
   ''' <param name="MaSauvegarde">Objet XElement à partir duquel créer une nouvelle sauvegarde.</param>
   Public Sub PreparerSauvegarde(MaSauvegarde As XElement)
      Try
         If MaSauvegarde.HasAttributes Then
            'récupération de la date du fichier xml de sauvegarde
            Dim dateLue As Date
            If Date.TryParse(CType(MaSauvegarde.Attribute("Date"), String), dateLue) Then Me.MaDate = dateLue
            'récupération du nom de l'affaire sauvegardée
            Me.NomAffaire = CType(MaSauvegarde.Attribute("NomAffaire"), String)
            'récupération de la version de Quantiplan utilisée pour la création de la sauvegarde.
            Me.Version = CType(MaSauvegarde.Attribute("Version"), String)
            'récupération du créateur de l'affaire
            If MaSauvegarde.Attribute("Auteur") Is Nothing Then
               Me.Auteur = System.Environment.UserName
            Else
               Me.Auteur = CType(MaSauvegarde.Attribute("Auteur"), String)
            End If
            'récupération du dernier utilisateur ayant enregistré l'affaire
            If MaSauvegarde.Attribute("LastWorker") Is Nothing Then
               Me.LastWorker = System.Environment.UserName
            Else
               Me.LastWorker = CType(MaSauvegarde.Attribute("LastWorker"), String)
            End If
         End If

         If MaSauvegarde.HasElements Then
            'récupération de la description de l'affaire sauvegardée
            Description = CType(MaSauvegarde.Element("Description"), String)
            'récupération des mesures
            Dim listMesures As IEnumerable(Of XNode) = MaSauvegarde.Element("Mesures").Nodes
            For Each item As XNode In listMesures
               ' Only Surface, Perimetre, Distance and Compteur elements become measures. Elements
               ' with any other name are ignored.
               Select Case XElement.Parse(item.ToString).Name
                  Case "Surface"
                     Mesures.Add(New cls_Surface(CType(item, XElement)))
                  Case "Perimetre"
                     Mesures.Add(New cls_Perimetre(CType(item, XElement)))
                  Case "Distance"
                     Mesures.Add(New cls_Distance(CType(item, XElement)))
                  Case "Compteur"
                     Mesures.Add(New cls_Compteur(CType(item, XElement)))
               End Select
            Next
            Dim listXElementPlan As IEnumerable(Of XElement) = MaSauvegarde.Element("Plans").Elements("Plan")
            ' Each plan advances the progress panel by an equal share: 4 plans give 25 each. With
            ' no plans the quotient is infinite, but the loop below never runs.
            Dim Increment As Double = 100 / listXElementPlan.Count
            For Each item As XElement In listXElementPlan
               Dim nouveauPlan As New BeltaVio.cls_Plan(item, PathDossierPlans)
               Plans.Add(nouveauPlan)
               Declarations.g_Fenetre_General.AugmenterProgressPanel(Increment)
            Next
         End If
      Catch ex As Exception
         Fonctions.MessageErreur(ex.Message, "cls_Sauvegarde", "Constructeur", MessageBoxIcon.Hand, Nothing)
      End Try
   End Sub

   Public ReadOnly Property ToXML As XDocument
      Get
         Return New XDocument(<Sauvegarde Date=<%= Me.MaDate.ToString %> NomAffaire=<%= Me.NomAffaire %> Version=<%= Me.Version %> Auteur=<%= Me.Auteur %> LastWorker=<%= Me.LastWorker %>>
                                 <Description><%= Me.Description %></Description>
                                 <Mesures>
                                    <%= From mesure In Me.Mesures
                                        Select xmlMesure = mesure.ToXML %>
                                 </Mesures>
                                 <Plans>
                                    <%= From plan In Me.Plans
                                        Select xmlPlan = plan.ToXML %>
                                 </Plans>
                              </Sauvegarde>)
      End Get
   End Property

   ''' <summary>
   ''' Importe un nouveau plan depuis un chemin.
   ''' </summary>
   ''' <param name="_path">Chemin du fichier à importer.</param>
   Public Sub AjouterPlan(_path As String)
      Try
         Select Case New IO.FileInfo(_path).Extension.ToLowerInvariant()
            Case ".pdf"
               Using FormImportPdf As New BeltaVio.frm_ImportPDF(_path, PathDossierPlans)
                  If FormImportPdf.ShowDialog(Declarations.g_Fenetre_General) = Windows.Forms.DialogResult.OK Then
                     If Not FormImportPdf.ListePlansImport Is Nothing Then
                        Me.Plans.AddRange(FormImportPdf.ListePlansImport)
                     End If
                  End If
               End Using
            Case ".dwg"
               ' A DWG is first converted to PDF, then goes through the same PDF import dialog.
               Dim Retour As DWGConverter.Convertisseur.ReponseConversion = DWGConverter.Convertisseur.ConversionPDF(_path)
               If Retour.SuccesConversion Then
                  Using FormImportPdf As New BeltaVio.frm_ImportPDF(Retour.StrCheminPDF, PathDossierPlans)
                     If FormImportPdf.ShowDialog(Declarations.g_Fenetre_General) = Windows.Forms.DialogResult.OK Then
                        If Not FormImportPdf.ListePlansImport Is Nothing Then
                           Me.Plans.AddRange(FormImportPdf.ListePlansImport)
                        End If
                     End If
                  End Using
               End If
            ' Every extension other than .pdf and .dwg is treated as an image. A file that
            ' Image.FromFile cannot read is reported, and no plan is added.
            Case Else
               Dim Planimport As String = ImportImage(_path)
               If Planimport <> String.Empty Then
                  ' The plan is built from the file name only, resolved against PathDossierPlans.
                  ' An empty result means the import failed and has already been reported.
                  Me.Plans.Add(New BeltaVio.cls_Plan(System.IO.Path.GetFileName(Planimport), PathDossierPlans))
               End If
         End Select
      Catch ex As Exception
         Fonctions.MessageErreur(ex.Message, "cls_Sauvegarde", "AjouterPlan", MessageBoxIcon.Hand, Nothing)
      End Try
   End Sub

   ''' <summary>
   ''' Importe une image de plan dans le dossier PathDossiersPlan. Renvoie le chemin du nouveu plan.
   ''' </summary>
   ''' <param name="path">Chemin de l'image à importer. Sera copiée de cette adresse dans le dossier PathDossiersPlan de l'affaire.</param>
   ''' <returns>Renvoie le chemin de la nouvelle image du plan.</returns>
   Public Function ImportImage(ByVal path As String) As String
      Try
         Using img As Image = Image.FromFile(path)
            Dim nom As String = System.IO.Path.GetFileNameWithoutExtension(path)
            Dim extJpg As String = ".jpg"
            ' Names are compared without their extension, so an image whose name matches any
            ' existing plan file gets a suffix. If "Rdc" and "Rdc(1)" exist, the image is saved as
            ' "Rdc(2).jpg".
            If Me.PlanDansWorkSpace(nom) Then
               Dim i As Integer = 1
               While Me.PlanDansWorkSpace(nom & "(" & i & ")")
                  i += 1
               End While
               nom &= "(" & i & ")"
            End If
            Dim newpath As String = IO.Path.Combine(PathDossierPlans, nom & extJpg)
            ' Every image is re-encoded as JPEG whatever its source format. The source file is
            ' released when the Using block ends.
            img.Save(newpath, ImageFormat.Jpeg)
            Return newpath
         End Using
      Catch ex As Exception
         Fonctions.MessageErreur(ex.Message, "cls_Sauvegarde", "ImportImage", MessageBoxIcon.Hand, Nothing)
         Return ""
      End Try
   End Function

   ''' <summary>
   ''' Change le plan actif de l'affaire.
   ''' </summary>
   ''' <param name="p">Le plan à activer.</param>
   Public Sub SetPlanActif(p As cls_Plan)
      Try
         ' A plan that is not in the list changes nothing, and the current active plan stays
         ' active.
         If Me.Plans.Contains(p) Then
            For Each pl As cls_Plan In Me.Plans
               If pl Is p Then
                  pl.ActivePlan = True
               Else
                  pl.ActivePlan = False
               End If
            Next
         End If
      Catch ex As Exception
         Fonctions.MessageErreur(ex.Message, "cls_Sauvegarde", "SetPlanActif", MessageBoxIcon.Hand, Nothing)
      End Try
   End Sub

   ''' <summary>
   ''' Enregistre la sauvegarde sous .plex.
   ''' </summary>
   ''' <param name="selectionnerEmplacement">Mettez True pour afficher la boite de dialogue de choix de l'emplacement d'enregistrement et False pour ecraser l'ancien emplacement d'enregistrement.</param>
   ''' <returns>Returne True si succès, False sinon.</returns>
   Public Function EnregistrerSauvegarde(selectionnerEmplacement As Boolean) As Boolean
      Try
         If Me.PathSauvegarde = String.Empty Then
            selectionnerEmplacement = True
         End If
         Dim showInRecent As Boolean = False
         ' A location that is never chosen forces the dialog. Only a newly chosen location is
         ' added to the recent list.
         If selectionnerEmplacement Then
            Using FileSaver As New SaveFileDialog
               If System.IO.Directory.Exists(g_Options.Repertoires.DossierAffaires) Then
                  FileSaver.InitialDirectory = g_Options.Repertoires.DossierAffaires
               End If
               FileSaver.Filter = "Quantiplan | *.plex"
               FileSaver.Title = "Créer une nouvelle affaire"
               FileSaver.FileName = Me.NomAffaire
               If FileSaver.ShowDialog = DialogResult.OK Then
                  Me.PathSauvegarde = FileSaver.FileName
                  showInRecent = True
               Else
                  ' If the dialog is cancelled, nothing is written and Modifiee keeps its value.
                  Return False
               End If
            End Using
         End If
         Declarations.g_Fenetre_General.TitreAffaire = System.IO.Path.GetFileName(Me.PathSauvegarde) & " -  Enregistrement en cours ..."
         Declarations.g_Fenetre_General.DescriptionActionPrincipale("Enregistrement en cours ... ")
         Declarations.g_Fenetre_General.ChargementWorkSpaceEnCours = True
         Me.LastWorker = System.Environment.UserName
         ' Donnees.xml must be written into the workspace before zipping, because Zipper archives
         ' the folder as it stands on disk. LastWorker is set first so that the file records it.
         Me.ToXML.Save(Me.PathDonnees)
         If Not Me.Zipper() Then
            Declarations.g_Fenetre_General.ChargementWorkSpaceEnCours = False
            Return False
         End If
         If showInRecent Then Declarations.g_Fenetre_General.AjouterAffaireRecente(Me.PathSauvegarde)
         Declarations.g_Fenetre_General.ChargementWorkSpaceEnCours = False
         Me.Modifiee = False
         Return True
      Catch ex As Exception
         Declarations.g_Fenetre_General.ChargementWorkSpaceEnCours = False
         Fonctions.MessageErreur(ex.Message, "cls_Sauvegarde", "EnregistrerSauvegarde", MessageBoxIcon.Hand, Nothing)
         Return False
      End Try
   End Function

   ''' <summary>
   ''' Ecrit l'archive .plex ; renvoie False, après un message, si elle n'a pas pu être écrite.
   ''' </summary>
   Function Zipper() As Boolean
      Try
         Using zip As New Chilkat.Zip
            zip.NewZip(Me.PathSauvegarde)
            ' The whole workspace goes into the .plex, subfolders included. OuvrirAffaire expects
            ' Donnees.xml at the root of the extracted folder and the images under Plans.
            zip.AppendFiles(Me.PathWorkSpace & "\*", True)
            If Not zip.WriteZipAndClose() Then
               Throw New IO.IOException("Echec de l'écriture de l'archive " & Me.PathSauvegarde)
            End If
         End Using
         Return True
      Catch ex As Exception
         Fonctions.MessageErreur(ex.Message, "cls_Sauvegarde", "Zipper", MessageBoxIcon.Hand, Nothing)
         Return False
      End Try
   End Function

   ''' <summary>
   ''' Detecte si le plan selon son nom est déjà existant dans l'affaire.
   ''' </summary>
   ''' <param name="nom">Nom du plan recherché.</param>
   ''' <returns>Renvoie Trueu si un plan avec ce nom est déjà dans l'affaire, False sinon.</returns>
   Public Function PlanDansWorkSpace(nom As String) As Boolean
      Dim result As Boolean
      Try
         Dim dir As New IO.DirectoryInfo(Me.PathDossierPlans)
         result = dir.EnumerateFiles.Any(Function(fic) System.IO.Path.GetFileNameWithoutExtension(fic.FullName) = nom)
      Catch ex As Exception
         Fonctions.MessageErreur(ex.Message, "cls_Sauvegarde", "PlanDansWorkSpace", MessageBoxIcon.Hand, Nothing)
         ' An error counts as the name being free, so the callers' suffix loops end.
         result = False
      End Try
      Return result
   End Function

   ''' <summary>
   ''' Ferme la sauvegarde en cours.
   ''' </summary>
   Public Sub FermerSauvegarde()
      Try
         'Enregistre la sauvegarde si elle a été modifiée ou est nouvelle et jamais enregistrée.
         If Me.Modifiee Then
            Using FenetreEnregistrement As New frm_Enregistrer_Affaire()
               If FenetreEnregistrement.ShowDialog = Windows.Forms.DialogResult.Yes Then
                  If Not Me.EnregistrerSauvegarde(False) Then Return
               End If
            End Using
         End If
         For Each p As cls_Plan In Me.Plans
            p.Delete()
         Next
         Me.Plans.Clear()
         ' After this the object cannot be used: ActivePlan, the measure views and Localisations
         ' would all throw.
         Me.Plans = Nothing
         For Each m As cls_Mesure In Me.Mesures
            m.Delete()
         Next
         ' Clear runs before the reference is dropped so that the list shared with g_Liste_Mesures
         ' is emptied too.
         Me.Mesures.Clear()
         Me.Mesures = Nothing
         Try
            ' The inner Catch lets the in-memory cleanup finish without an error message; the
            ' folder may then remain on disk.
            If System.IO.Directory.Exists(Me.PathWorkSpace) Then System.IO.Directory.Delete(Me.PathWorkSpace, True)
         Catch ex As Exception

         End Try
      Catch ex As Exception
         Fonctions.MessageErreur(ex.Message, "cls_Sauvegarde", "FermerSauvegarde", MessageBoxIcon.Hand, Nothing)
      End Try
   End Sub

   ''' <summary>
   ''' Renvoie la mesure ayant le nom donné.
   ''' </summary>
   ''' <param name="nom">Nom de la mesure recherchée (exemple: Surface_1).</param>
   ''' <returns>Returne la mesure recherchée, Returns Nothing si pas de mesure trouvée.</returns>
   Public Function MesureParNom(nom As String) As cls_Mesure
      Try
         ' If several measures share a name, the first in the list is returned.
         Return Me.Mesures.FirstOrDefault(Function(m) m.Nom = nom)
      Catch ex As Exception
         Fonctions.MessageErreur(ex.Message, "cls_Sauvegarde", "MesureParNom", MessageBoxIcon.Hand, Nothing)
         Return Nothing
      End Try
   End Function

   ''' <summary>
   ''' Vérifie si un plan ayant le nom nom existe déjà dans l'affaire.
   ''' </summary>
   ''' <param name="nom">Nom du plan recherché.</param>
   ''' <returns>Renvoie True si il existe déjà, False sinon.</returns>
   Public Function Contains(nom As String) As Boolean
      Try
         Return CBool(Me.Plans.Any(Function(p) p.Nom = nom))
      Catch ex As Exception
         ' An error counts as the name being taken.
         Return True
      End Try
   End Function

End Class
