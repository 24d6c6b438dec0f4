' Stand-in for DevExpress.XtraVerticalGrid (PropertyGridControl, its rows and CellValueChanged), written from the callers:
' a Windows Forms PropertyGrid showing the visible rows, each bound by its FieldName (a dotted path) to SelectedObject.
Imports DevExpress.Utils
Imports DevExpress.XtraEditors.Repository
Imports DevExpress.XtraGrid
Imports DevExpress.XtraVerticalGrid.Events
Imports DevExpress.XtraVerticalGrid.Rows

Namespace DevExpress.XtraVerticalGrid

    Public Enum PropertyGridView
        Classic
        Office
    End Enum
    Public Enum PropertySort
        NoSort
        Alphabetical
        Categorized
    End Enum
    Public Enum CategoryLevelIndentStyle
        TreeView
        SingleIndent
        None
    End Enum

    Public Class PGridOptionsBehavior
        Public Property PropertySort As PropertySort = PropertySort.Categorized
    End Class
    Public Class PGridOptionsMenu
        Public Property EnableContextMenu As Boolean = True
    End Class
    Public Class PGridOptionsView
        Public Property CategoryLevelIndentStyle As CategoryLevelIndentStyle
    End Class

    ''' <summary>
    ''' Edits SelectedObject through its visible rows (a hidden category hides its child rows). A row whose path cannot be
    ''' followed on the object (e.g. through a property that is Nothing) is left out. An edit raises CellValueChanged.
    ''' </summary>
    Public Class PropertyGridControl
        Inherits Control
        Implements ISupportInitialize
        Private ReadOnly grille As New PropertyGrid() With {.Dock = DockStyle.Fill, .ToolbarVisible = False, .HelpVisible = False}
        Private mObjet As Object

        Public Sub New()
            Controls.Add(grille)
            AddHandler grille.PropertyValueChanged, Sub(s, e) RaiseEvent CellValueChanged(Me, New CellValueChangedEventArgs())
        End Sub
        Public ReadOnly Property Rows As New VGridRows()
        Public ReadOnly Property RepositoryItems As New RepositoryItemCollection()
        Public ReadOnly Property OptionsBehavior As New PGridOptionsBehavior()
        Public ReadOnly Property OptionsMenu As New PGridOptionsMenu()
        Public ReadOnly Property OptionsView As New PGridOptionsView()
        Public Property ActiveViewType As PropertyGridView
        Public Property RecordWidth As Integer = 100
        Public Property RowHeaderWidth As Integer = 100
        Public Event CellValueChanged As CellValueChangedEventHandler

        Public Sub BeginInit() Implements ISupportInitialize.BeginInit
        End Sub
        Public Sub EndInit() Implements ISupportInitialize.EndInit
        End Sub

        Public Property SelectedObject As Object
            Get
                Return mObjet
            End Get
            Set(value As Object)
                mObjet = value
                RefreshAllProperties()
            End Set
        End Property
        ''' <summary>Builds the shown rows again from their Visible flags and the object's current values.</summary>
        Public Sub RefreshAllProperties()
            grille.ContextMenuStrip = If(OptionsMenu.EnableContextMenu, Nothing, New ContextMenuStrip())
            grille.PropertySort = If(OptionsBehavior.PropertySort = PropertySort.NoSort, Windows.Forms.PropertySort.NoSort, If(OptionsBehavior.PropertySort = PropertySort.Alphabetical, Windows.Forms.PropertySort.Alphabetical, Windows.Forms.PropertySort.CategorizedAlphabetical))
            If mObjet Is Nothing Then
                grille.SelectedObject = Nothing
                Return
            End If
            Dim props As New List(Of PropertyDescriptor)
            Ajouter(Rows, "", props)
            grille.SelectedObject = New Enveloppe(mObjet, New PropertyDescriptorCollection(props.ToArray()))
        End Sub
        Private Sub Ajouter(lignes As IEnumerable(Of BaseRow), categorie As String, props As List(Of PropertyDescriptor))
            For Each l In lignes.Where(Function(r) r.Visible)
                If TypeOf l Is CategoryRow Then
                    Ajouter(l.ChildRows, l.Properties.Caption, props)
                    Continue For
                End If
                Dim porteur As Object = Nothing
                Dim m = Champs.Cible(mObjet, l.Properties.FieldName, porteur)
                If m IsNot Nothing Then props.Add(New DescripteurLigne(l, categorie, Champs.TypeDe(m), Not (l.Properties.AllowEdit AndAlso Champs.Modifiable(m))))
                Ajouter(l.ChildRows, categorie, props)
            Next
        End Sub
        ''' <summary>Leaves the cell being edited, which commits its text.</summary>
        Public Sub CloseEditor()
            grille.Focus()
        End Sub
        ''' <summary>Shows the object's current values again.</summary>
        Public Sub UpdateData()
            grille.Refresh()
        End Sub
        Public Overrides Sub Refresh()
            RefreshAllProperties()
            MyBase.Refresh()
        End Sub
    End Class

    ''' <summary>The object seen through the rows: the PropertyGrid edits these descriptors instead of the object's own properties.</summary>
    Friend Class Enveloppe
        Inherits CustomTypeDescriptor
        Public ReadOnly Cible As Object
        Private ReadOnly props As PropertyDescriptorCollection
        Public Sub New(cible As Object, props As PropertyDescriptorCollection)
            Me.Cible = cible
            Me.props = props
        End Sub
        Public Overrides Function GetProperties() As PropertyDescriptorCollection
            Return props
        End Function
        Public Overrides Function GetProperties(attributes As Attribute()) As PropertyDescriptorCollection
            Return props
        End Function
        Public Overrides Function GetPropertyOwner(pd As PropertyDescriptor) As Object
            Return Me
        End Function
    End Class

    ''' <summary>One row: caption as name, parent category's caption as category, value read and written along FieldName.</summary>
    Friend Class DescripteurLigne
        Inherits PropertyDescriptor
        Public ReadOnly Ligne As BaseRow
        Private ReadOnly mCategorie As String, mType As Type, mLecture As Boolean
        Public Sub New(ligne As BaseRow, categorie As String, type As Type, lectureSeule As Boolean)
            MyBase.New(If(String.IsNullOrEmpty(ligne.Name), ligne.Properties.FieldName, ligne.Name), Nothing)
            Me.Ligne = ligne : mCategorie = categorie : mType = type : mLecture = lectureSeule
        End Sub
        Public Overrides ReadOnly Property DisplayName As String
            Get
                Return If(Ligne.Properties.Caption, Ligne.Properties.FieldName).Trim().TrimEnd(":"c).Trim()
            End Get
        End Property
        Public Overrides ReadOnly Property Category As String
            Get
                Return mCategorie
            End Get
        End Property
        Public Overrides ReadOnly Property ComponentType As Type
            Get
                Return GetType(Enveloppe)
            End Get
        End Property
        Public Overrides ReadOnly Property PropertyType As Type
            Get
                Return mType
            End Get
        End Property
        Public Overrides ReadOnly Property IsReadOnly As Boolean
            Get
                Return mLecture
            End Get
        End Property
        Public Overrides Function GetValue(component As Object) As Object
            Return Champs.Lire(DirectCast(component, Enveloppe).Cible, Ligne.Properties.FieldName)
        End Function
        ''' <summary>Writes the value (a numeric row keeps it within MinValue..MaxValue).</summary>
        Public Overrides Sub SetValue(component As Object, value As Object)
            Dim num = TryCast(Ligne, PGridNumericEditorRow)
            If num IsNot Nothing AndAlso value IsNot Nothing AndAlso IsNumeric(value) Then
                If num.MinValue.HasValue AndAlso CDbl(value) < num.MinValue.Value Then value = num.MinValue.Value
                If num.MaxValue.HasValue AndAlso CDbl(value) > num.MaxValue.Value Then value = num.MaxValue.Value
            End If
            Champs.Ecrire(DirectCast(component, Enveloppe).Cible, Ligne.Properties.FieldName, value)
            OnValueChanged(component, EventArgs.Empty)
        End Sub
        Public Overrides Function CanResetValue(component As Object) As Boolean
            Return False
        End Function
        Public Overrides Sub ResetValue(component As Object)
        End Sub
        Public Overrides Function ShouldSerializeValue(component As Object) As Boolean
            Return False
        End Function
    End Class

End Namespace

Namespace DevExpress.XtraVerticalGrid.Rows

    Public Class RowProperties
        Public Property Caption As String
        Public Property FieldName As String
        ''' <summary>
        ''' RowEdit is never read here, so the inner PropertyGrid picks each cell's editor from the
        ''' property's type. In DevExpress, the repository item assigned to RowEdit is the editor
        ''' for that row's cells.
        ''' </summary>
        Public Property RowEdit As RepositoryItem
        Public Property AllowEdit As Boolean = True
    End Class
    Public Class VGridRows
        Inherits List(Of BaseRow)
    End Class

    Public MustInherit Class BaseRow
        Public Property Name As String
        ''' <summary>
        ''' Height and Appearance are stored but never reach the inner PropertyGrid, so rows keep
        ''' its default height and look. In DevExpress, these settings size and style the row.
        ''' </summary>
        Public Property Height As Integer = -1
        Public Property Visible As Boolean = True
        Public Property IsChildRowsLoaded As Boolean
        Public ReadOnly Property Appearance As New AppearanceObject()
        Public ReadOnly Property Properties As New RowProperties()
        Public ReadOnly Property ChildRows As New VGridRows()
    End Class
    Public Class CategoryRow
        Inherits BaseRow
    End Class
    Public Class PGridTextEditorRow
        Inherits BaseRow
    End Class
    Public Class PGridBooleanEditorRow
        Inherits BaseRow
    End Class
    Public Class PGridColorEditorRow
        Inherits BaseRow
    End Class
    Public Class PGridNumericEditorRow
        Inherits BaseRow
        Public Property MinValue As Integer?
        Public Property MaxValue As Integer?
        ''' <summary>
        ''' IgnoreMinMaxForSpinEdit and ShowTrackBar are not read anywhere here, so no track bar is
        ''' ever shown. In DevExpress, these settings change the row's editor.
        ''' </summary>
        Public Property IgnoreMinMaxForSpinEdit As Boolean
        Public Property ShowTrackBar As Boolean
    End Class

End Namespace

Namespace DevExpress.XtraVerticalGrid.Events
    ''' <summary>
    ''' These arguments carry nothing, so a CellValueChanged handler cannot tell which row or value
    ''' changed. DevExpress's CellValueChangedEventArgs give the edited Row and its Value.
    ''' </summary>
    Public Class CellValueChangedEventArgs
        Inherits EventArgs
    End Class
    Public Delegate Sub CellValueChangedEventHandler(sender As Object, e As CellValueChangedEventArgs)
End Namespace
