''' <summary>
''' Plain data holder for one row: identifiers, labels, a preview image, perimeter, surface, a
''' selection Guid and a quantity.
''' </summary>
Public Class cls_Custom_Row

    Property ID() As Integer
    Property ParentID() As Integer
    Property Libelle() As String
    Property Localisation() As String
    Property Apercu() As Image
    Property Perimetre() As Single
    Property Surface() As Single
    Property ID_Selection() As System.Guid
    Property Qt() As Integer

End Class
