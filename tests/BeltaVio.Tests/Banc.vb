Imports System.Drawing.Imaging
Imports System.IO
Imports DevExpress.XtraEditors

' The program keeps its state in module globals (g_Fenetre_General, g_Options...): tests run one at a time.
<Assembly: CollectionBehavior(DisableTestParallelization:=True)>

''' <summary>
''' Shared test bench of the 005 tests: the main window created as frm_Demarrage does after the licence check,
''' a new job opened through the program's own command, a plan image made by the test, and answers to modal forms.
''' </summary>
Friend Module Banc

    ''' <summary>Error boxes (XtraMessageBox, thus every MessageErreur) shown since Principal(), as "caption: text";
    ''' they are answered OK. A test asserts it stays empty, or sets XtraMessageBox.Reponse itself to answer otherwise.</summary>
    Friend ReadOnly Messages As New List(Of String)

    ''' <summary>For every test that needs the main window: opens the registry and the workspace folder as
    ''' frm_Demarrage does, then creates frm_Principal and shows it (non-modal) with its Load done.</summary>
    Friend Function Principal() As frm_Principal
        Messages.Clear()
        XtraMessageBox.Reponse = Function(texte, titre)
                                     Messages.Add(titre & ": " & texte)
                                     Return DialogResult.OK
                                 End Function
        g_o_Registre = New Registre.Registre(True)
        g_WorkSpaceDirectory = New IO.DirectoryInfo(System.Environment.GetFolderPath(Environment.SpecialFolder.CommonApplicationData) + "\WS-PRIVILIX-Plans")
        If Not g_WorkSpaceDirectory.Exists Then g_WorkSpaceDirectory.Create()
        Dim f As New frm_Principal
        f.Show()
        Attendre()
        Return f
    End Function

    ''' <summary>Closes the main window as the user does (answering frm_Quitter_BeltaVio with "Quitter", the
    ''' box left unticked, so the saved option stays as it was; an open job's "save before closing?" with "Non")
    ''' and disposes it.</summary>
    Friend Sub Fermer(f As frm_Principal)
        Using quitter = Repondre(Of frm_Quitter_BeltaVio)(Sub(q) q.bt_Quitter.PerformClick()),
              enregistrer = Repondre(Of frm_Enregistrer_Affaire)(Sub(q) q.bt_annuler.PerformClick())
            f.Close()
            Attendre()
        End Using
        f.Dispose()
        XtraMessageBox.Reponse = Nothing
    End Sub

    ''' <summary>Starts a new job as the home screen's "Nouveau" button does, answering frm_Creation_Affaire with
    ''' the name and Valider. Returns the job's drawing zone (f.zEdition).</summary>
    Friend Function NouvelleAffaire(f As frm_Principal, Optional nom As String = "Essai") As ZoneEdition
        Using Repondre(Of frm_Creation_Affaire)(Sub(c)
                                                    c.txt_nom.Text = nom
                                                    c.buttons.PerformClick(c.buttons.Buttons(0))
                                                End Sub)
            ' What the "Nouveau" button's Click runs (PerformClick does nothing on a button that takes no focus).
            f.g_Accueil.CreerNouvelleAffaire()
            Attendre()
        End Using
        Return f.zEdition
    End Function

    ''' <summary>A new job with a PlanImage(800, 600) dropped on the plan list and opened by a double-click, at 100 %.</summary>
    Friend Function AffaireAvecPlan(f As frm_Principal) As ZoneEdition
        Dim z = NouvelleAffaire(f)
        Dim g = z.GridControl_Plans
        Dim donnees As New DataObject(DataFormats.FileDrop, New String() {PlanImage(800, 600)})
        g.GetType().GetMethod("OnDragDrop", Reflection.BindingFlags.Instance Or Reflection.BindingFlags.NonPublic).Invoke(g, {New DragEventArgs(donnees, 0, 10, 10, DragDropEffects.Copy, DragDropEffects.Copy)})
        Attendre()
        Souris(g, "DoubleClick", New Point(20, 20))
        Attendre()
        f.BarEditZoom.EditValue = 100
        Attendre()
        Return z
    End Function

    ''' <summary>For import jobs: writes a plan the test makes (white, a black rectangle from (largeur/4, hauteur/4)
    ''' of size largeur/2 x hauteur/2) into a new temp folder; extension ".png" or ".jpg". Returns its path.</summary>
    Friend Function PlanImage(largeur As Integer, hauteur As Integer, Optional extension As String = ".png") As String
        Dim fichier = Path.Combine(Dossier(), "plan" & extension)
        Using b As New Bitmap(largeur, hauteur), g = Graphics.FromImage(b)
            g.Clear(Color.White)
            g.FillRectangle(Brushes.Black, largeur \ 4, hauteur \ 4, largeur \ 2, hauteur \ 2)
            b.Save(fichier, If(extension.ToLower() = ".png", ImageFormat.Png, ImageFormat.Jpeg))
        End Using
        Return fichier
    End Function

    ''' <summary>A new empty temp folder for the test's files. Returns its path.</summary>
    Friend Function Dossier() As String
        Dim chemin = Path.Combine(Path.GetTempPath(), "BeltaVio.Tests", Guid.NewGuid().ToString("N"))
        Directory.CreateDirectory(chemin)
        Return chemin
    End Function

    ''' <summary>Raises OnMouse&lt;quoi&gt; (Down, Move, Up, DoubleClick) on a control, as Windows does for the user.</summary>
    Friend Sub Souris(c As Control, quoi As String, p As Point, Optional b As MouseButtons = MouseButtons.Left)
        c.GetType().GetMethod("OnMouse" & quoi, Reflection.BindingFlags.Instance Or Reflection.BindingFlags.NonPublic).Invoke(c, {New MouseEventArgs(b, If(quoi = "DoubleClick", 2, 1), p.X, p.Y, 0)})
    End Sub

    ''' <summary>The plan viewer's point of a document (plan pixel) point.</summary>
    Friend Function Vue(x As Integer, y As Integer) As Point
        Dim xv, yv As Integer
        g_MonPictureEdit.CoordDocumentToViewer(x, y, xv, yv)
        Return New Point(xv, yv)
    End Function

    ''' <summary>Clicks the dialog button whose tag or caption is nom (e.g. "valider").</summary>
    Friend Sub Appuyer(p As DevExpress.XtraBars.Docking2010.WindowsUIButtonPanel, nom As String)
        p.PerformClick(p.Buttons.First(Function(b) CStr(b.Properties.Tag) = nom OrElse b.Properties.Caption = nom))
    End Sub

    ''' <summary>For any modal form the program opens (ShowDialog): once a visible form of that type is open, runs
    ''' the action on it once (fill fields, click OK). Dispose the returned timer when done (Using).
    ''' A WinForms MessageBox (MsgBox) is answered with Repondre(Of Form) and a check on the form's type name
    ''' ("MessageBoxForm" under Mono), e.g. Sub(m) If m.GetType().Name = "MessageBoxForm" Then m.Close().</summary>
    Friend Function Repondre(Of TForm As Form)(action As Action(Of TForm)) As Timer
        Dim t As New Timer With {.Interval = 50}
        AddHandler t.Tick, Sub()
                               Dim trouve = Application.OpenForms.OfType(Of TForm)().FirstOrDefault(Function(x) x.Visible AndAlso x.Modal)
                               If trouve Is Nothing Then Return
                               t.Stop()
                               action(trouve)
                           End Sub
        t.Start()
        Return t
    End Function

    ''' <summary>Lets the window process its messages (layout, paint, timers) for the given time.</summary>
    Friend Sub Attendre(Optional ms As Integer = 200)
        Dim fin = DateTime.Now.AddMilliseconds(ms)
        Do
            Application.DoEvents()
            Threading.Thread.Sleep(10)
        Loop While DateTime.Now < fin
    End Sub

End Module
