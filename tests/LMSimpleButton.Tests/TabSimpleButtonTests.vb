''' <summary>
''' Exercises TabSimpleButton through EditedButton: a shown form whose panel is bound to a new
''' button, with Preview keeping the CSS and HTML of the last Regenerated event. Controls are
''' changed as a person would change them, either by setting selections directly or by raising key
''' and focus events through their On methods. Each test then reads the button's fields, the preview
''' and the kernel's UndoCount, which counts the undo steps the panel records. A modal dialog opened
''' by an action is answered by AnswerDialog's timer while the dialog is open.
''' </summary>
Public Class TabSimpleButtonTests
    <Fact>
    Sub Text_EnterCommits_UnchangedRecordsNoUndo_EscapeRestores()
        Using edited As New EditedButton()
            Dim box As TextBox = edited.Tab.txtRaised

            box.Text = "Contact"
            ' Enter commits the text and records one undo step. The lost focus that follows
            ' records none, because the text is unchanged, so UndoCount stays at 1.
            Raise(box, "OnKeyUp", New KeyEventArgs(Keys.Enter))
            Raise(box, "OnLostFocus", EventArgs.Empty)

            Assert.Equal("Contact", edited.Button.m_text)
            Assert.Contains("<div>Contact</div>", edited.Preview)
            Assert.Equal(1, edited.Kernel.UndoCount)

            box.Text = "Contac"
            ' Escape puts back the committed text and places the caret at its end: 7 is the length
            ' of "Contact".
            Raise(box, "OnKeyUp", New KeyEventArgs(Keys.Escape))

            Assert.Equal("Contact", box.Text)
            Assert.Equal(7, box.SelectionStart)
        End Using
    End Sub

    <Fact>
    Sub Colours_AndBorderThickness_ChangeTheButton()
        Using edited As New EditedButton()
            EditedButton.Pick(edited.Tab.UCStyleCSS1, "GlobalColor3")
            EditedButton.Pick(edited.Tab.UCBorderStyleCSS, "Transparent")
            EditedButton.Pick(edited.Tab.IconColorSelection, "GlobalColor1")
            ' Three colour picks and one thickness change record four undo steps, and the
            ' preview's border rule combines 3px with the transparent colour.
            edited.Tab.BorderThicknessComboBox.SelectedItem = "3"

            Assert.Equal({"GlobalColor3", "Transparent", "GlobalColor1", "3"},
                         {edited.Button.m_Color, edited.Button.m_BorderColor, edited.Button.m_iconColor, edited.Button.m_BorderThickness})
            Assert.Contains("#SimpleButton1 {border: 3px solid transparent;}", edited.Preview)
            Assert.Equal(4, edited.Kernel.UndoCount)
        End Using
    End Sub

    <Fact>
    Sub IconKind_ShowsItsPanels_AndAnImageWithoutFileOpensThePicker()
        Using edited As New EditedButton()
            Dim tab As TabSimpleButton = edited.Tab

            ' Choosing Image while the button has no file opens the file picker. Cancelling it
            ' still leaves the icon type as IMAGE, with the image panel shown in place of the icon
            ' list.
            Assert.True(AnswerDialog(Sub() tab.ImageRadio.Checked = True, Sub(dialog) dialog.DialogResult = DialogResult.Cancel))
            Assert.Equal(OBJSimpleButton.IconType.IMAGE, edited.Button.m_iconType)
            Assert.Equal({True, False}, {tab.ImagePanel.Visible, tab.IconSelectionComboBox.Visible})

            tab.NoneRadio.Checked = True
            Assert.Equal(OBJSimpleButton.IconType.NONE, edited.Button.m_iconType)
            Assert.False(tab.IconPanel.Visible)

            tab.LibraryRadio.Checked = True
            Assert.Equal(OBJSimpleButton.IconType.ICON, edited.Button.m_iconType)
            Assert.Equal({True, True, False}, {tab.IconPanel.Visible, tab.IconSelectionComboBox.Visible, tab.ImagePanel.Visible})
            ' Back on the library choice, the preview shows fa-user, since no icon was picked in
            ' this test.
            Assert.Contains("<i class='fa fa-user fa-3x'></i>", edited.Preview)
        End Using
    End Sub

    <Fact>
    Sub IconList_HoldsGlyphs_AndSetsTheIcon()
        Using edited As New EditedButton()
            Dim list As ComboBox = edited.Tab.IconSelectionComboBox
            Dim envelope As IconSelection = list.Items.Cast(Of IconSelection).Single(Function(icon) icon.Name = "fa-envelope")

            list.SelectedItem = envelope

            Assert.Equal(ChrW(&HF0E0), envelope.ToString())
            Assert.Equal("fa-envelope", edited.Button.m_iconClassName)
            Assert.Contains("<i class='fa fa-envelope fa-3x'></i>", edited.Preview)
        End Using
    End Sub

    <Fact>
    Sub IconSize_FollowsTheList()
        Using edited As New EditedButton()
            ' The first entry of the icon size list gives fa-1x.
            edited.Tab.IconSizeSelection.SelectedIndex = 0

            Assert.Contains("fa-1x", edited.Preview)
        End Using
    End Sub

    <Fact>
    Sub TextPosition_FollowsTheList()
        Using edited As New EditedButton()
            edited.Button.m_text = "Contact"

            ' "Haut" puts the text div before the icon div.
            edited.Tab.IconPositionSelection.SelectedItem = "Haut"

            Assert.Contains("<div>Contact</div><div><i", edited.Preview)
        End Using
    End Sub

    <Fact>
    Sub ButtonSize_ResizesTheObject_AndTheIconSizeListFollows()
        Using edited As New EditedButton()
            ' "Très grand" gives 160 by 136, and the icon size list moves to the same label. The
            ' whole change records a single undo step.
            edited.Tab.ButtonSizeSelection.SelectedItem = "Très grand"

            Assert.Equal({160, 136}, {edited.Button.m_objectwrp.width, edited.Button.m_objectwrp.height})
            Assert.Equal("Très grand", edited.Tab.IconSizeSelection.Text)
            Assert.Equal(1, edited.Kernel.UndoCount)
        End Using
    End Sub

    <Fact>
    Sub FontButton_EditsTheTextFont_AndCancelChangesNothing()
        Using edited As New EditedButton()
            Dim before As LMUtilRes10.CLogFont = edited.Button.m_textFont

            ' Cancelling the font dialog keeps the same font object and records no undo step.
            Assert.True(AnswerDialog(Sub() edited.Tab.ButPrjH1.PerformClick(), Sub(dialog) dialog.DialogResult = DialogResult.Cancel))
            Assert.Same(before, edited.Button.m_textFont)
            Assert.Equal(0, edited.Kernel.UndoCount)

            Assert.True(AnswerDialog(Sub() edited.Tab.ButPrjH1.PerformClick(),
                                     Sub(dialog)
                                         Find(Of CheckBox)(dialog, "Underlined").Checked = True
                                         Find(Of Button)(dialog, "OK").PerformClick()
                                     End Sub))
            ' An lfHeight of -11 means an 11-pixel character height, the same size a new button
            ' exports as 11px. Only underline changed, and one undo step was recorded.
            Assert.Equal({1, -11}, {edited.Button.m_textFont.lfUnderline, edited.Button.m_textFont.lfHeight})
            Assert.Contains("text-decoration:underline", edited.Preview)
            Assert.Equal(1, edited.Kernel.UndoCount)
        End Using
    End Sub

    <Fact>
    Sub Reset_RefillsEveryControlFromAnotherButton()
        Using edited As New EditedButton()
            Dim other As OBJSimpleButton = ButtonWithOtherSettings()
            Dim tab As TabSimpleButton = edited.Tab

            ' Reset fills every control from the other button. Its SMALL button size shows as
            ' "Petit" in both the size lists, and its IMAGE type checks the image radio.
            tab.Reset(other, other.m_objectwrp)

            Assert.Equal({"Contact", "GlobalColor3", "Transparent", "GlobalColor1", "4", "fa-star", "Haut", "Petit", "Petit", "/site/logo.png"},
                         {tab.txtRaised.Text, tab.UCStyleCSS1.Couleur, tab.UCBorderStyleCSS.Couleur, tab.IconColorSelection.Couleur,
                          tab.BorderThicknessComboBox.Text, tab.IconSelectionComboBox.SelectedItem.Name, tab.IconPositionSelection.Text,
                          tab.IconSizeSelection.Text, tab.ButtonSizeSelection.Text, tab.txtFilename.Text})
            Assert.Equal({True, True, False}, {tab.ImageRadio.Checked, tab.ImagePanel.Visible, tab.IconSelectionComboBox.Visible})
            ' Refilling the controls records no undo step.
            Assert.Equal(0, edited.Kernel.UndoCount)
        End Using
    End Sub
End Class
