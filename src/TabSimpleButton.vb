' Property tab that edits a simple button object. Reset binds the tab to the button (m_obj) and
' its kernel wrapper (m_objwrp), and Init copies the button's text, colours, font, sizes, border
' and icon settings into the controls. Each change handler then records an undo step through
' m_kernel before writing to m_obj, tells the kernel the property changed (some also report a size
' change) and regenerates the button. m_blnInitDone is false while the controls are being filled,
' so the handlers that check it ignore the change events raised by that filling. m_kernel is never
' set in this class and must be assigned before any handler runs.
Imports System.Resources
Imports LMUtilRes10

Public Class TabSimpleButton

    ''' <summary>
    ''' Kernel-side wrapper of the button; it is passed to PushUndoModifyObject, and its objectname
    ''' identifies the object in every change notification.
    ''' </summary>
    Public m_objwrp As LMHypKernelWrp10.CLMObject
    ''' <summary>
    ''' Button whose fields the controls read and write; it is replaced on each Reset.
    ''' </summary>
    Public m_obj As OBJSimpleButton
    Public m_kernel As LMHypKernelWrp10.CLMKernel
    Public lang As String
    Public slang As String
    ''' <summary>
    ''' False while Init fills the controls and briefly while the button size handler re-syncs the
    ''' icon size list; handlers that test it do nothing meanwhile.
    ''' </summary>
    Dim m_blnInitDone As Boolean

    ''' <summary>
    ''' Created in Init, so the image picker needs Init to have run first.
    ''' </summary>
    Dim OpenFile As LMWebCreatorKernelRes10.ClassOpenFile
    ''' <summary>
    ''' Also created in Init; the button size list is matched against the texts it returns, not by
    ''' index.
    ''' </summary>
    Dim ResMan As ResourceManager

    Public Sub New()
        InitializeComponent()
        ' ButPrjH1 is wired here instead of through Handles, once for each instance of the tab.
        AddHandler ButPrjH1.Click, AddressOf ButPrjH1_Click
    End Sub

    Public Class cItem 'objet ayant 2 propriétés : item text (ce qui apparait dans la combo) et item value (ce qui est récupéré)
        Public text As String 'text item
        Public value As String 'value item

        Public Overrides Function ToString() As String
            Return Me.text
        End Function

        Public Sub New(ByVal t As String, ByVal v As String)
            Me.text = t
            Me.value = v
        End Sub
    End Class
    ''' <summary>
    ''' m_blnInitDone is cleared before Init so that the events raised while the controls are
    ''' refilled do not write back into the newly bound button.
    ''' </summary>
    Public Sub Reset(ByVal objmanage As OBJSimpleButton, ByVal obj As LMHypKernelWrp10.CLMObject)
        m_blnInitDone = False
        m_obj = objmanage
        m_objwrp = obj
        Init()
    End Sub

    ''' <summary>
    ''' Fills every control from m_obj. The lists hold the resource texts in the order of the
    ''' object's values, which the change handlers rely on.
    ''' </summary>
    Private Sub Init()
        ResMan = New ResourceManager("LMSimpleButton.strings", Me.GetType().Assembly)
        OpenFile = New LMWebCreatorKernelRes10.ClassOpenFile()

        txtRaised.Text = m_obj.m_text
        UCStyleCSS1.Couleur = m_obj.m_Color
        UCBorderStyleCSS.Couleur = m_obj.m_BorderColor
        IconColorSelection.Couleur = m_obj.m_iconColor

        FillList(IconPositionSelection, "RES_NO_TEXT", "RES_BOTTOM", "RES_TOP")
        ' The index is stored as m_textPos directly, so these three entries must stay in the order
        ' of the values m_textPos takes.
        IconPositionSelection.SelectedIndex = m_obj.m_textPos
        FillList(IconSizeSelection, "RES_VERY_SMALL", "RES_SMALL", "RES_NORMAL", "RES_BIG", "RES_VERY_BIG")
        ' m_iconSize counts from 1, so a size of 3 selects index 2, the third entry.
        IconSizeSelection.SelectedIndex = m_obj.m_iconSize - 1
        FillList(ButtonSizeSelection, "RES_CUSTOM", "RES_VERY_SMALL", "RES_SMALL", "RES_NORMAL", "RES_BIG", "RES_VERY_BIG")
        ' Unlike the other lists, this one is selected by matching texts rather than by index.
        setButtonSizeSelectionIndex()

        BorderThicknessComboBox.Items.Clear()
        BorderThicknessComboBox.Items.AddRange({"0", "1", "2", "3", "4", "5"})
        ' Setting Text selects the entry whose text equals the stored thickness.
        BorderThicknessComboBox.Text = m_obj.m_BorderThickness

        ' FontAwesome 4 names, each with its code behind the F.
        Dim icons(,) As String = {{"fa-user", "007"}, {"fa-envelope", "0e0"}, {"fa-phone", "095"}, {"fa-home", "015"},
                                  {"fa-search", "002"}, {"fa-star", "005"}, {"fa-heart", "004"}, {"fa-shopping-cart", "07a"},
                                  {"fa-info-circle", "05a"}, {"fa-download", "019"}}
        IconSelectionComboBox.Items.Clear()
        ' Each name and code pair becomes an item. The item whose name equals m_iconClassName is
        ' selected; if none matches, the cleared list keeps no selection.
        For i As Integer = 0 To icons.GetUpperBound(0)
            IconSelectionComboBox.Items.Add(New IconSelection(icons(i, 0), icons(i, 1)))
            If icons(i, 0) = m_obj.m_iconClassName Then IconSelectionComboBox.SelectedIndex = i
        Next

        LibraryRadio.Checked = m_obj.m_iconType = OBJSimpleButton.IconType.ICON
        ImageRadio.Checked = m_obj.m_iconType = OBJSimpleButton.IconType.IMAGE
        NoneRadio.Checked = m_obj.m_iconType = OBJSimpleButton.IconType.NONE
        ' The visibility set below for each icon type is the same visibility the radio handlers
        ' set when that type is picked.
        Dim hasIcon As Boolean = m_obj.m_iconType <> OBJSimpleButton.IconType.NONE
        IconPanel.Visible = hasIcon
        IconSizeSelection.Visible = hasIcon
        iconSizeLabel.Visible = hasIcon
        ImagePanel.Visible = m_obj.m_iconType = OBJSimpleButton.IconType.IMAGE
        IconSelectionComboBox.Visible = m_obj.m_iconType = OBJSimpleButton.IconType.ICON
        IconColorSelection.Visible = m_obj.m_iconType = OBJSimpleButton.IconType.ICON
        txtFilename.Text = m_obj.m_iconImgSrc

        ' From here on, the guarded handlers write user changes to m_obj.
        m_blnInitDone = True
    End Sub

    ''' <summary>
    ''' Adds the localized text for each resource name in the order given, so an item's index is its
    ''' position in names.
    ''' </summary>
    Private Sub FillList(list As ComboBox, ParamArray names() As String)
        list.Items.Clear()
        For Each name As String In names
            list.Items.Add(ResMan.GetString(name))
        Next
    End Sub

    ''' <summary>
    ''' Edits the text font through the font dialog; cancelling changes nothing.
    ''' </summary>
    Private Sub ButPrjH1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
        If Not m_blnInitDone Then Exit Sub
        Using dlg As New FontDialog()
            dlg.ShowColor = True
            ' The dialog opens on the current font and colour.
            dlg.Font = m_obj.m_textFont.CreateFont()
            dlg.Color = m_obj.m_textFont.col
            ' Leaving on cancel, before the undo push, keeps the undo history free of empty steps.
            If dlg.ShowDialog(Me) <> DialogResult.OK Then Exit Sub

            m_kernel.PushUndoModifyObject(m_objwrp, False)
            ' The dialog gives points; the logical font holds pixels at 96 per inch.
            Dim textFont As New CLogFont(dlg.Font.Name, -CInt(dlg.Font.SizeInPoints * 96 / 72), If(dlg.Font.Bold, 700, 400))
            ' The height above works out as, for a 12 point font, -CInt(12 * 96 / 72) = -16. The
            ' weight is 700 when bold and 400 otherwise.
            textFont.lfItalic = If(dlg.Font.Italic, 1, 0)
            textFont.lfUnderline = If(dlg.Font.Underline, 1, 0)
            textFont.col = dlg.Color
            m_obj.m_textFont = textFont
        End Using
        ' Runs after the Using block has disposed the dialog. It reports a size change as well as
        ' a property change.
        RedrawObject()
    End Sub

    Private Sub RedrawPage()
        m_obj.ReGenerate()
    End Sub

    ''' <summary>
    ''' Notifies the kernel of a property change and a size change by object name, then regenerates.
    ''' The colour, icon and radio handlers skip the size notice and instead call
    ''' ReflectPropertyChange and ReGenerate themselves.
    ''' </summary>
    Private Sub RedrawObject()
        m_kernel.ReflectPropertyChange(m_objwrp.objectname)
        m_kernel.ReflectSizeChange(m_objwrp.objectname)
        m_obj.ReGenerate()
    End Sub

    Private Sub setButtonSizeSelectionIndex()
        ' Maps the button's size value to its resource text and selects the list item with the
        ' same text. If no case matches, val stays empty and index 0, the custom entry, is
        ' selected.
        Dim val As String = ""

        Select Case m_obj.m_buttonSize
            Case OBJSimpleButton.ButtonSize.CUSTOM : val = ResMan.GetObject("RES_CUSTOM")
            Case OBJSimpleButton.ButtonSize.VERY_SMALL : val = ResMan.GetObject("RES_VERY_SMALL")
            Case OBJSimpleButton.ButtonSize.SMALL : val = ResMan.GetObject("RES_SMALL")
            Case OBJSimpleButton.ButtonSize.NORMAL : val = ResMan.GetObject("RES_NORMAL")
            Case OBJSimpleButton.ButtonSize.BIG : val = ResMan.GetObject("RES_BIG")
            Case OBJSimpleButton.ButtonSize.VERY_BIG : val = ResMan.GetObject("RES_VERY_BIG")
        End Select

        Dim indexFound As Integer = 0
        For i As Integer = 0 To ButtonSizeSelection.Items.Count - 1
            If ButtonSizeSelection.Items(i) = val Then
                indexFound = i
                Exit For
            End If
        Next
        ButtonSizeSelection.SelectedIndex = indexFound
    End Sub

    Private Sub setButtonSizeSelection()
        Dim value As Integer = 0
        ' The reverse mapping: the selected text is compared with each resource text. If none
        ' matches, value stays 0 and that is what setButtonSize receives.
        Select Case ButtonSizeSelection.Items(ButtonSizeSelection.SelectedIndex)
            Case ResMan.GetObject("RES_CUSTOM") : value = OBJSimpleButton.ButtonSize.CUSTOM
            Case ResMan.GetObject("RES_VERY_SMALL") : value = OBJSimpleButton.ButtonSize.VERY_SMALL
            Case ResMan.GetObject("RES_SMALL") : value = OBJSimpleButton.ButtonSize.SMALL
            Case ResMan.GetObject("RES_NORMAL") : value = OBJSimpleButton.ButtonSize.NORMAL
            Case ResMan.GetObject("RES_BIG") : value = OBJSimpleButton.ButtonSize.BIG
            Case ResMan.GetObject("RES_VERY_BIG") : value = OBJSimpleButton.ButtonSize.VERY_BIG
        End Select
        ' setButtonSize is used instead of the field. The caller reads m_iconSize back afterwards
        ' to refresh the icon size list.
        m_obj.setButtonSize(value)
    End Sub

    Private Sub txtRaised_KeyUp(sender As Object, e As KeyEventArgs) Handles txtRaised.KeyUp
        ' Enter commits through the same path as leaving the box. Escape restores the stored text
        ' and puts the caret at its end.
        If e.KeyCode = Keys.Enter Then
            txtRaised_LostFocus(Nothing, Nothing)
        End If

        If e.KeyCode = Keys.Escape Then
            txtRaised.Text = m_obj.m_text
            txtRaised.SelectionStart = txtRaised.Text.Length
        End If
    End Sub

    Private Sub txtRaised_GotFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtRaised.GotFocus
        ' Reloads the stored text on entry, so editing always starts from m_obj even if an earlier
        ' edit was never committed.
        txtRaised.Text = m_obj.m_text
    End Sub

    Private Sub txtRaised_LostFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtRaised.LostFocus
        Try
            ' An unchanged text records no undo step and causes no redraw. Any exception during
            ' the commit is caught and ignored, leaving whatever was already written.
            If m_obj.m_text = txtRaised.Text Then Exit Sub
            m_kernel.PushUndoModifyObject(m_objwrp, False)
            m_obj.m_text = txtRaised.Text
            RedrawObject()
        Catch
        End Try
    End Sub
    Private Sub UCStyleCSS1_SettingChanged() Handles UCStyleCSS1.SettingChanged


        ' Stores the colour and regenerates without a size notice. The border colour handler below
        ' follows the same steps.
        m_kernel.PushUndoModifyObject(m_objwrp, False)
        m_obj.m_Color = UCStyleCSS1.Couleur
        m_kernel.ReflectPropertyChange(m_objwrp.objectname)
        m_obj.ReGenerate()

    End Sub
    Private Sub UCBorderStyleCSS_SettingChanged() Handles UCBorderStyleCSS.SettingChanged


        m_kernel.PushUndoModifyObject(m_objwrp, False)

        m_obj.m_BorderColor = UCBorderStyleCSS.Couleur
        m_kernel.ReflectPropertyChange(m_objwrp.objectname)
        m_obj.ReGenerate()

    End Sub

    Private Sub UcLibColorActive_SettingChanged()


        m_kernel.PushUndoModifyObject(m_objwrp, False)
        m_kernel.ReflectPropertyChange(m_objwrp.objectname)
        m_obj.ReGenerate()
    End Sub
    Private Sub IconSelectionComboBox_DrawItem(ByVal sender As System.Object, ByVal e As System.Windows.Forms.DrawItemEventArgs) Handles IconSelectionComboBox.DrawItem
        ' Draws each item's ToString text in the FontAwesome font at 16 points. Index -1 gets only
        ' the background. A new font is created and disposed on every draw call.
        e.DrawBackground()
        Dim fontIcon As Font = New Font("FontAwesome", 16, FontStyle.Regular, GraphicsUnit.Point, 0)
        If e.Index <> -1 Then
            e.Graphics.DrawString(Me.IconSelectionComboBox.Items(e.Index).ToString(), _
                                  fontIcon, _
                                  System.Drawing.Brushes.Black, _
                                  e.Bounds.X, e.Bounds.Y + 2)
        End If
        fontIcon.Dispose()
    End Sub

    Private Sub IconSelectionComboBox_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles IconSelectionComboBox.SelectedIndexChanged
        If Not m_blnInitDone Then Exit Sub
        m_kernel.PushUndoModifyObject(m_objwrp, False)
        ' The selected item's Name becomes the class name that Init matches against the icon table
        ' the next time it runs.
        m_obj.m_iconClassName = IconSelectionComboBox.SelectedItem.Name


        m_kernel.ReflectPropertyChange(m_objwrp.objectname)
        m_obj.ReGenerate()
    End Sub

    Private Sub IconColorSelection_SettingChanged() Handles IconColorSelection.SettingChanged
        If Not m_blnInitDone Then Exit Sub
        m_kernel.PushUndoModifyObject(m_objwrp, False)
        m_obj.m_iconColor = IconColorSelection.Couleur


        m_kernel.ReflectPropertyChange(m_objwrp.objectname)
        m_obj.ReGenerate()
    End Sub

    Private Sub IconPositionSelection_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles IconPositionSelection.SelectedIndexChanged
        If Not m_blnInitDone Then Exit Sub
        m_kernel.PushUndoModifyObject(m_objwrp, False)
        ' The list index is stored as it is, relying on Init having filled the list in m_textPos
        ' order.
        m_obj.m_textPos = IconPositionSelection.SelectedIndex
        m_kernel.ReflectPropertyChange(m_objwrp.objectname)
        m_obj.ReGenerate()
    End Sub

    Private Sub IconSizeSelection_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles IconSizeSelection.SelectedIndexChanged
        If Not m_blnInitDone Then Exit Sub
        m_kernel.PushUndoModifyObject(m_objwrp, False)
        ' Index 0 becomes icon size 1. The handler goes through setIconSize, and RedrawObject also
        ' reports a size change.
        m_obj.setIconSize(IconSizeSelection.SelectedIndex + 1)

        RedrawObject()
    End Sub

    Private Sub butFNSelUp_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles butFNSelUp.Click
        ' The picker starts from the current filename. An empty result or the same filename ends
        ' here without an undo step.
        Dim newvalue As String = OpenFile.GetImageFile(Me.Parent, txtFilename.Text, True)
        If newvalue = "" Then Exit Sub
        If newvalue = txtFilename.Text Then Exit Sub
        m_kernel.PushUndoModifyObject(m_objwrp, False)
        txtFilename.Text = newvalue
        m_obj.m_iconImgSrc = txtFilename.Text
        m_kernel.ReflectPropertyChange(m_objwrp.objectname)
        m_obj.ReGenerate()
    End Sub

    Private Sub LibraryRadio_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles LibraryRadio.CheckedChanged
        If Not m_blnInitDone Then Exit Sub
        ' CheckedChanged fires both on the radio being cleared and on the one being set. Only the
        ' newly checked radio acts, so one click records one undo step.
        If Me.LibraryRadio.Checked Then
            m_kernel.PushUndoModifyObject(m_objwrp, False)
            IconPanel.Visible = True
            IconSizeSelection.Visible = True
            iconSizeLabel.Visible = True

            ImagePanel.Visible = False

            IconSelectionComboBox.Visible = True
            IconColorSelection.Visible = True
            m_obj.m_iconType = OBJSimpleButton.IconType.ICON


            m_kernel.ReflectPropertyChange(m_objwrp.objectname)
            m_obj.ReGenerate()

        End If
    End Sub

    Private Sub ImageRadio_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ImageRadio.CheckedChanged
        If Not m_blnInitDone Then Exit Sub
        If Me.ImageRadio.Checked Then
            m_kernel.PushUndoModifyObject(m_objwrp, False)
            IconPanel.Visible = True
            IconSizeSelection.Visible = True
            iconSizeLabel.Visible = True

            ImagePanel.Visible = True
            IconSelectionComboBox.Visible = False
            IconColorSelection.Visible = False
            m_obj.m_iconType = OBJSimpleButton.IconType.IMAGE


            m_kernel.ReflectPropertyChange(m_objwrp.objectname)
            m_obj.ReGenerate()
            ' Switching to image with no image chosen yet opens the file picker at once. A pick
            ' there records a second undo step of its own.
            If m_obj.m_iconImgSrc = "" Then butFNSelUp_Click(sender, e)
        End If
    End Sub


    Private Sub NoneRadio_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles NoneRadio.CheckedChanged
        If Not m_blnInitDone Then Exit Sub
        If Me.NoneRadio.Checked Then
            m_kernel.PushUndoModifyObject(m_objwrp, False)
            ' Only the icon panel and the size controls are hidden. ImagePanel,
            ' IconSelectionComboBox and IconColorSelection keep their visibility until another
            ' radio sets it.
            IconPanel.Visible = False
            IconSizeSelection.Visible = False
            iconSizeLabel.Visible = False

            m_obj.m_iconType = OBJSimpleButton.IconType.NONE
            m_kernel.ReflectPropertyChange(m_objwrp.objectname)
            m_obj.ReGenerate()
        End If
    End Sub

    Private Sub ButtonSizeSelection_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ButtonSizeSelection.SelectedIndexChanged
        If Not m_blnInitDone Then Exit Sub
        m_kernel.PushUndoModifyObject(m_objwrp, False)
        setButtonSizeSelection()
        ' Index is m_iconSize minus one, so icon size 1 shows as index 0. It is read back after
        ' setButtonSize so the icon size list follows the object, with its handler held off so
        ' that it records no second undo step.
        m_blnInitDone = False
        IconSizeSelection.SelectedIndex = m_obj.m_iconSize - 1
        m_blnInitDone = True

        RedrawObject()
        ' Called after RedrawObject, both here and after a border thickness change.
        m_kernel.PlaceFloatingBoxs()

    End Sub

    Private Sub BorderThicknessComboBox_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BorderThicknessComboBox.SelectedIndexChanged
        If Not m_blnInitDone Then Exit Sub
        m_kernel.PushUndoModifyObject(m_objwrp, False)
        ' The item text, one of 0 to 5, is stored as a string.
        m_obj.m_BorderThickness = BorderThicknessComboBox.SelectedItem.ToString()
        RedrawObject()
        m_kernel.PlaceFloatingBoxs()
    End Sub

End Class
