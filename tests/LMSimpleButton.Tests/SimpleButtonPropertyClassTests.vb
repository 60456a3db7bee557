''' <summary>
''' Drives SimpleButtonPropertyClass through a real PropertyGrid and through TypeDescriptor. It
''' checks the label and offered values of ButtonSize, that a chosen size resizes the object and
''' makes Width and Height read-only unless the size is custom, and which properties are browsable.
''' xUnit builds a new instance for each test, so each test starts from a new button, grid and
''' property object.
''' </summary>
Public Class SimpleButtonPropertyClassTests
    Private ReadOnly m_button As OBJSimpleButton = NewButton()
    Private ReadOnly m_grid As New PropertyGrid()
    Private ReadOnly m_properties As SimpleButtonPropertyClass = m_button.GetPropertyClass()

    Sub New()
        ' Init gets the kernel and grid before SelectedObject is set, in the same order as the
        ' example host.
        m_properties.Init(New CLMKernel(), m_grid)
        m_grid.SelectedObject = m_properties
    End Sub

    ''' <summary>
    ''' Item climbs from the selected item to the grid's root, then searches every descendant in
    ''' pre-order, each child before its own children. First throws when no item has that label.
    ''' </summary>
    Private Function Item(label As String) As GridItem
        Dim root As GridItem = m_grid.SelectedGridItem
        While root.Parent IsNot Nothing
            root = root.Parent
        End While
        Dim all As Func(Of GridItem, IEnumerable(Of GridItem)) = Nothing
        all = Function(parent) parent.GridItems.Cast(Of GridItem).SelectMany(Function(child) all(child).Prepend(child))
        Return all(root).First(Function(gridItem) gridItem.Label = label)
    End Function

    <Fact>
    Sub ButtonSize_ShowsTheCurrentLabelAndOffersTheSixSizes()
        Dim buttonSize As GridItem = Item("ButtonSize")

        Dim offered = buttonSize.PropertyDescriptor.Converter.GetStandardValues(CType(buttonSize, ITypeDescriptorContext))

        Assert.Equal("Normal", buttonSize.Value)
        ' The converter offers these French labels with the custom size first, and "Grand" resizes
        ' like ButtonSize.BIG in the export tests: 130 by 110.
        Assert.Equal({"Personnalisé", "Très petit", "Petit", "Normal", "Grand", "Très grand"}, offered.Cast(Of String))
    End Sub

    <Fact>
    Sub ChoosingASize_ResizesAndLocks_CustomUnlocksWidthAndHeight()
        Dim properties = TypeDescriptor.GetProperties(m_properties)

        properties("ButtonSize").SetValue(m_properties, "Grand")

        Assert.Equal({130, 110}, {m_button.m_objectwrp.width, m_button.m_objectwrp.height})
        Assert.True(properties("Width").IsReadOnly And properties("Height").IsReadOnly)

        ' After "Personnalisé", Width accepts a value. Setting "150" changes only the width, so
        ' the object becomes 150 by 110.
        properties("ButtonSize").SetValue(m_properties, "Personnalisé")
        properties("Width").SetValue(m_properties, "150")

        Assert.False(properties("Width").IsReadOnly Or properties("Height").IsReadOnly)
        Assert.Equal({150, 110}, {m_button.m_objectwrp.width, m_button.m_objectwrp.height})
        Assert.Equal(OBJSimpleButton.ButtonSize.CUSTOM, CType(m_button.m_buttonSize, OBJSimpleButton.ButtonSize))
    End Sub

    <Fact>
    Sub TheGridShowsOnlyTheSizeProperties()
        Dim shown = TypeDescriptor.GetProperties(m_properties, {BrowsableAttribute.Yes}).Cast(Of PropertyDescriptor).Select(Function(pd) pd.Name)

        Assert.Equal({"ButtonSize", "Height", "Width"}, shown.OrderBy(Function(name) name))
    End Sub
End Class
