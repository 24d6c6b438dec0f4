' Stand-in for DevExpress.XtraTab: a tab control (header strip of buttons, one page shown at a time) and its pages (Panels).
Namespace DevExpress.XtraTab

    Public Class XtraTabPage
        Inherits Panel
        Protected Overrides Sub OnTextChanged(e As EventArgs)
            MyBase.OnTextChanged(e)
            Dim tab = TryCast(Parent, XtraTabControl)
            If tab IsNot Nothing Then tab.ConstruireEntetes()
        End Sub
    End Class

    Public Class XtraTabPageCollection
        Inherits DevExpress.Utils.CollectionDX(Of XtraTabPage)
        Private ReadOnly mOwner As XtraTabControl
        Friend Sub New(owner As XtraTabControl)
            mOwner = owner
        End Sub
        Protected Overrides Sub InsertItem(index As Integer, item As XtraTabPage)
            MyBase.InsertItem(index, item)
            mOwner.PageAjoutee(item)
        End Sub
        Protected Overrides Sub RemoveItem(index As Integer)
            Dim p = Me(index)
            MyBase.RemoveItem(index)
            mOwner.PageRetiree(p)
        End Sub
    End Class

    ''' <summary>Shows the selected page (docked to fill) under a strip of page headers, unless ShowTabHeader is False.</summary>
    Public Class XtraTabControl
        Inherits Control
        Implements ISupportInitialize
        Private ReadOnly mEntetes As New FlowLayoutPanel With {.Dock = DockStyle.Top, .AutoSize = True, .WrapContents = False}
        Private mSelected As XtraTabPage
        Private mShowTabHeader As DevExpress.Utils.DefaultBoolean = DevExpress.Utils.DefaultBoolean.Default
        Public Sub New()
            TabPages = New XtraTabPageCollection(Me)
            Controls.Add(mEntetes)
        End Sub
        Public ReadOnly Property TabPages As XtraTabPageCollection

        Public Property ShowTabHeader As DevExpress.Utils.DefaultBoolean
            Get
                Return mShowTabHeader
            End Get
            Set(value As DevExpress.Utils.DefaultBoolean)
                mShowTabHeader = value
                mEntetes.Visible = value <> DevExpress.Utils.DefaultBoolean.False
            End Set
        End Property

        ''' <summary>The page shown; it may be set before the page is added, and is shown once it is.</summary>
        Public Property SelectedTabPage As XtraTabPage
            Get
                Return mSelected
            End Get
            Set(value As XtraTabPage)
                mSelected = value
                Afficher()
            End Set
        End Property

        Friend Sub PageAjoutee(p As XtraTabPage)
            p.Dock = DockStyle.Fill
            Controls.Add(p)
            If mSelected Is Nothing Then mSelected = p
            ConstruireEntetes()
            Afficher()
        End Sub
        Friend Sub PageRetiree(p As XtraTabPage)
            Controls.Remove(p)
            If p Is mSelected Then mSelected = TabPages.FirstOrDefault()
            ConstruireEntetes()
            Afficher()
        End Sub
        Private Sub Afficher()
            For Each p In TabPages
                p.Visible = p Is mSelected
            Next
            If mSelected IsNot Nothing AndAlso TabPages.Contains(mSelected) Then mSelected.BringToFront()
            For Each b As RadioButton In mEntetes.Controls
                b.Checked = b.Tag Is mSelected
            Next
        End Sub
        Friend Sub ConstruireEntetes()
            mEntetes.Controls.Clear()
            For Each p In TabPages
                Dim b As New RadioButton With {.Appearance = Appearance.Button, .AutoSize = True, .Text = p.Text, .Tag = p, .Checked = p Is mSelected}
                AddHandler b.Click, Sub(s, e) SelectedTabPage = DirectCast(DirectCast(s, Control).Tag, XtraTabPage)
                mEntetes.Controls.Add(b)
            Next
        End Sub
        ''' <summary>
        ''' Both do nothing in this stub, so headers and pages change at once even between BeginInit
        ''' and EndInit; in DevExpress, updates made during initialization are held until EndInit.
        ''' </summary>
        Private Sub BeginInitDX() Implements ISupportInitialize.BeginInit : End Sub
        Private Sub EndInitDX() Implements ISupportInitialize.EndInit : End Sub
    End Class

End Namespace
