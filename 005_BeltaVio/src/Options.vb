' Keeps the application's settings in one shared structure, g_Options. Its general preferences are
' stored in the registry, and its company details are stored in an XML file beside the executable.
' ChargerOptionsGenerales fills the structure from the registry and then calls ChargerInfosSociete
' for the company block. SauverOptionsGenerales writes the same values back and then calls
' SauverInfosSociete. Loading and saving use the same key paths and value names, so a setting only
' survives a restart if both sides are changed together. Each routine catches its own exceptions
' and reports them through MessageErreur instead of letting them propagate.
#Region "Importations"

Imports System.IO
Imports System.Xml


#End Region

Module Options

#Region "Structures"
    ''' <summary>
    ''' Root of the settings tree. Each member groups one family of preferences, and the routines
    ''' below address fields through it as g_Options.Group.Field.
    ''' </summary>
    Public Structure Options_BeltaVio
        Dim AffichageMessage As StructAfficherMessages
        Dim Calcul As StructCalcul
        Dim Apparence As StructApparence
        Dim Repertoires As StructRepertoires
        Dim Societe As StructSociete
        Dim Export As StructExport
        Dim Selection As StructSelection
        Dim Recapitulatif As StructRecap
    End Structure
    Public Structure StructAfficherMessages
        Dim Suppression As Boolean
        Dim Fermeture As Boolean
    End Structure
    Public Structure StructCalcul
        Dim Precision As Integer
    End Structure
    Public Structure StructApparence
        Dim Skin As String
    End Structure
    Public Structure StructRepertoires
        Dim DossierAffaires As String
        Dim DossierPlanImport As String
    End Structure
    ''' <summary>
    ''' Holds the company details. They are persisted as XML elements rather than registry values,
    ''' one element per text field.
    ''' </summary>
    Public Structure StructSociete
        Dim NomSociete As String
        Dim TitreSociete As String
        Dim RueSociete As String
        Dim CodePostalSociete As String
        Dim VilleSociete As String
        Dim TelephoneSociete As String
        Dim FaxSociete As String
        Dim MailSociete As String
        Dim WebSociete As String
        Dim ImageSociete() As Byte
    End Structure
    Public Structure StructExport
        Dim CopierVersExcel As Boolean
    End Structure
    Public Structure StructSelection
        Dim AfficherRectangleSelection As Boolean
    End Structure
    ''' <summary>
    ''' Page and Groupement are loaded with 1 as the default argument, and AfficherTousElements with
    ''' False.
    ''' </summary>
    Public Structure StructRecap
        Dim Page As Integer
        Dim AfficherTousElements As Boolean
        Dim Groupement As Integer
    End Structure

#End Region

#Region "Subs et Fonctions"
    ''' <summary>
    ''' Reads each general setting by passing a registry key, a value name and a default argument,
    ''' then assigns the result straight into the typed field. Boolean and Integer fields therefore
    ''' rely on VB's implicit conversion of what Lire returns. All reads share one Try block. If one
    ''' read throws, the remaining reads and the company load are skipped, and those fields keep
    ''' whatever they held before.
    ''' </summary>
    Public Sub ChargerOptionsGenerales()
        Try

            ' Both message flags get True as their default argument, unlike the other Boolean
            ' settings, which get False.
            g_Options.AffichageMessage.Fermeture = g_o_Registre.Lire("SOFTWARE\TALSAVAN\Quantiplan\Options\AffichageMessage", "Fermeture", True, Nothing)
            g_Options.AffichageMessage.Suppression = g_o_Registre.Lire("SOFTWARE\TALSAVAN\Quantiplan\Options\AffichageMessage", "Suppression", True, Nothing)
            g_Options.Apparence.Skin = g_o_Registre.Lire("SOFTWARE\TALSAVAN\Quantiplan\Options\Apparence", "Skin", "Office 2019 Colorful", Nothing)
            g_Options.Calcul.Precision = g_o_Registre.Lire("SOFTWARE\TALSAVAN\Quantiplan\Options\Calcul", "Precision", 2, Nothing)
            ' Both folder settings get the user's Documents folder as their default argument, so a
            ' first run points them there.
            g_Options.Repertoires.DossierAffaires = g_o_Registre.Lire("SOFTWARE\TALSAVAN\Quantiplan\Options\Repertoires", "Dossier_Affaires", My.Computer.FileSystem.SpecialDirectories.MyDocuments, Nothing)
            g_Options.Repertoires.DossierPlanImport = g_o_Registre.Lire("SOFTWARE\TALSAVAN\Quantiplan\Options\Repertoires", "Dossier_Plans_Import", My.Computer.FileSystem.SpecialDirectories.MyDocuments, Nothing)
            g_Options.Export.CopierVersExcel = g_o_Registre.Lire("SOFTWARE\TALSAVAN\Quantiplan\Options\Export", "CopierVersExcel", False, Nothing)
            g_Options.Selection.AfficherRectangleSelection = g_o_Registre.Lire("SOFTWARE\TALSAVAN\Quantiplan\Options\Selection", "RectangleSelection", False, Nothing)
            g_Options.Recapitulatif.AfficherTousElements = g_o_Registre.Lire("SOFTWARE\TALSAVAN\Quantiplan\Options\Recapitulatif", "AfficherTousElements", False, Nothing)
            g_Options.Recapitulatif.Page = g_o_Registre.Lire("SOFTWARE\TALSAVAN\Quantiplan\Options\Recapitulatif", "Page", 1, Nothing)
            g_Options.Recapitulatif.Groupement = g_o_Registre.Lire("SOFTWARE\TALSAVAN\Quantiplan\Options\Recapitulatif", "Groupement", 1, Nothing)
            ' Company details are loaded last. This call is only reached if every registry read
            ' above succeeded.
            ChargerInfosSociete()
        Catch ex As Exception
            MessageErreur(ex.Message, "Options", "ChargerOptions", MessageBoxIcon.Error, Nothing)
        End Try
    End Sub

    ''' <summary>
    ''' Mirrors ChargerOptionsGenerales: each Ecrire uses the same key and value name as the
    ''' matching Lire. For example, the selection flag is stored under "RectangleSelection" and the
    ''' folders under "Dossier_Affaires" and "Dossier_Plans_Import", not under the field names. A
    ''' failing write stops the sequence, so later values and the company file are not written on
    ''' that call.
    ''' </summary>
    Public Sub SauverOptionsGenerales()
        Try

            g_o_Registre.Ecrire("SOFTWARE\TALSAVAN\Quantiplan\Options\AffichageMessage", "Fermeture", g_Options.AffichageMessage.Fermeture, Nothing)
            g_o_Registre.Ecrire("SOFTWARE\TALSAVAN\Quantiplan\Options\AffichageMessage", "Suppression", g_Options.AffichageMessage.Suppression, Nothing)
            g_o_Registre.Ecrire("SOFTWARE\TALSAVAN\Quantiplan\Options\Apparence", "Skin", g_Options.Apparence.Skin, Nothing)
            g_o_Registre.Ecrire("SOFTWARE\TALSAVAN\Quantiplan\Options\Calcul", "Precision", g_Options.Calcul.Precision, Nothing)
            g_o_Registre.Ecrire("SOFTWARE\TALSAVAN\Quantiplan\Options\Repertoires", "Dossier_Affaires", g_Options.Repertoires.DossierAffaires, Nothing)
            g_o_Registre.Ecrire("SOFTWARE\TALSAVAN\Quantiplan\Options\Repertoires", "Dossier_Plans_Import", g_Options.Repertoires.DossierPlanImport, Nothing)
            g_o_Registre.Ecrire("SOFTWARE\TALSAVAN\Quantiplan\Options\Export", "CopierVersExcel", g_Options.Export.CopierVersExcel, Nothing)
            g_o_Registre.Ecrire("SOFTWARE\TALSAVAN\Quantiplan\Options\Selection", "RectangleSelection", g_Options.Selection.AfficherRectangleSelection, Nothing)
            g_o_Registre.Ecrire("SOFTWARE\TALSAVAN\Quantiplan\Options\Recapitulatif", "AfficherTousElements", g_Options.Recapitulatif.AfficherTousElements, Nothing)
            g_o_Registre.Ecrire("SOFTWARE\TALSAVAN\Quantiplan\Options\Recapitulatif", "Page", g_Options.Recapitulatif.Page, Nothing)
            g_o_Registre.Ecrire("SOFTWARE\TALSAVAN\Quantiplan\Options\Recapitulatif", "Groupement", g_Options.Recapitulatif.Groupement, Nothing)
            SauverInfosSociete()
        Catch ex As Exception
            MessageErreur(ex.Message, "Options", "SauverOptions", MessageBoxIcon.Error, Nothing)
        End Try
    End Sub

    ''' <summary>
    ''' Builds a Societe root with one child element per company text field and saves it as a whole
    ''' document, replacing any existing file. The element names must stay identical to the ones
    ''' ChargerInfosSociete looks up, or that field reloads as "".
    ''' </summary>
    Public Sub SauverInfosSociete()
        Try
            ' -- Ecrit le fichier .conf
            Dim xmlCreateSociete As New System.Xml.Linq.XDocument(New System.Xml.Linq.XElement("Societe", New System.Xml.Linq.XElement("Nom_Societe", g_Options.Societe.NomSociete), New System.Xml.Linq.XElement("Titre_Societe", g_Options.Societe.TitreSociete), New System.Xml.Linq.XElement("Rue_Societe", g_Options.Societe.RueSociete), New System.Xml.Linq.XElement("CodePostal_Societe", g_Options.Societe.CodePostalSociete), New System.Xml.Linq.XElement("Ville_Societe", g_Options.Societe.VilleSociete), New System.Xml.Linq.XElement("Telephone_Societe", g_Options.Societe.TelephoneSociete), New System.Xml.Linq.XElement("Fax_Societe", g_Options.Societe.FaxSociete), New System.Xml.Linq.XElement("Mail_Societe", g_Options.Societe.MailSociete), New System.Xml.Linq.XElement("Web_Societe", g_Options.Societe.WebSociete)))
            ' The path is built from the executable's folder, so the file sits beside the program
            ' rather than in the user's profile. If the save fails, the error is shown rather than
            ' thrown to the caller.
            xmlCreateSociete.Save(Application.StartupPath & "\Societe.conf")

        Catch ex As Exception
            MessageErreur(ex.Message, "Options", "SauverInfosSociete", MessageBoxIcon.Error, Nothing)
        End Try
    End Sub

    ''' <summary>
    ''' Fills the nine company strings from the file written by SauverInfosSociete. Each element is
    ''' read independently, so a missing child yields "" for that field only. For example, a file
    ''' without Fax_Societe still loads the name and address. A missing file, or a document whose
    ''' root is not named Societe, blanks every field through ChargerSocieteVide.
    ''' </summary>
    Public Sub ChargerInfosSociete()
        Try
            If File.Exists(Application.StartupPath & "\Societe.conf") Then
                ' Load throws on malformed or unreadable XML, which sends control to the Catch
                ' below.
                Dim xmlLoadSociete As System.Xml.Linq.XDocument = XDocument.Load(Application.StartupPath & "\Societe.conf")

                ' Element only matches the root if it is named exactly Societe. Any other root
                ' name returns Nothing and takes the blanking branch.
                Dim eltRacine As XElement = xmlLoadSociete.Element("Societe")
                If eltRacine IsNot Nothing Then
                    If eltRacine.Element("Nom_Societe") IsNot Nothing Then
                        g_Options.Societe.NomSociete = eltRacine.Element("Nom_Societe").Value
                    Else
                        g_Options.Societe.NomSociete = ""
                    End If

                    If eltRacine.Element("Titre_Societe") IsNot Nothing Then
                        g_Options.Societe.TitreSociete = eltRacine.Element("Titre_Societe").Value
                    Else
                        g_Options.Societe.TitreSociete = ""
                    End If

                    If eltRacine.Element("Rue_Societe") IsNot Nothing Then
                        g_Options.Societe.RueSociete = eltRacine.Element("Rue_Societe").Value
                    Else
                        g_Options.Societe.RueSociete = ""
                    End If

                    If eltRacine.Element("CodePostal_Societe") IsNot Nothing Then
                        g_Options.Societe.CodePostalSociete = eltRacine.Element("CodePostal_Societe").Value
                    Else
                        g_Options.Societe.CodePostalSociete = ""
                    End If

                    If eltRacine.Element("Ville_Societe") IsNot Nothing Then
                        g_Options.Societe.VilleSociete = eltRacine.Element("Ville_Societe").Value
                    Else
                        g_Options.Societe.VilleSociete = ""
                    End If

                    If eltRacine.Element("Telephone_Societe") IsNot Nothing Then
                        g_Options.Societe.TelephoneSociete = eltRacine.Element("Telephone_Societe").Value
                    Else
                        g_Options.Societe.TelephoneSociete = ""
                    End If

                    If eltRacine.Element("Fax_Societe") IsNot Nothing Then
                        g_Options.Societe.FaxSociete = eltRacine.Element("Fax_Societe").Value
                    Else
                        g_Options.Societe.FaxSociete = ""
                    End If

                    If eltRacine.Element("Mail_Societe") IsNot Nothing Then
                        g_Options.Societe.MailSociete = eltRacine.Element("Mail_Societe").Value
                    Else
                        g_Options.Societe.MailSociete = ""
                    End If

                    If eltRacine.Element("Web_Societe") IsNot Nothing Then
                        g_Options.Societe.WebSociete = eltRacine.Element("Web_Societe").Value
                    Else
                        g_Options.Societe.WebSociete = ""
                    End If

                Else
                    ChargerSocieteVide()
                End If
            Else
                ChargerSocieteVide()
            End If
        Catch ex As Exception
            MessageErreur(ex.Message, "Options", "ChargerInfosSociete", MessageBoxIcon.Error, Nothing)
            ' After the error is reported, the company block is reset to empty strings instead of
            ' keeping values from an earlier load.
            ChargerSocieteVide()
        End Try
    End Sub

    ''' <summary>
    ''' Resets each company text field to "". This is the state used when no usable file exists, and
    ''' after a failed load.
    ''' </summary>
    Public Sub ChargerSocieteVide()
        Try
            g_Options.Societe.NomSociete = ""
            g_Options.Societe.TitreSociete = ""
            g_Options.Societe.RueSociete = ""
            g_Options.Societe.CodePostalSociete = ""
            g_Options.Societe.VilleSociete = ""
            g_Options.Societe.TelephoneSociete = ""
            g_Options.Societe.FaxSociete = ""
            g_Options.Societe.MailSociete = ""
            g_Options.Societe.WebSociete = ""
        Catch ex As Exception
            MessageErreur(ex.Message, "Options", "ChargerSocieteVide", MessageBoxIcon.Error, Nothing)
        End Try
    End Sub

#End Region


End Module
