<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class TabSimpleButton
    Inherits System.Windows.Forms.UserControl

    'UserControl overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        If disposing AndAlso components IsNot Nothing Then
            components.Dispose()
        End If
        MyBase.Dispose(disposing)
    End Sub

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(TabSimpleButton))
        Me.txtRaised = New System.Windows.Forms.TextBox()
        Me.Label6 = New System.Windows.Forms.Label()
        Me.ButPrjH1 = New System.Windows.Forms.Button()
        Me.ImageUtilList = New System.Windows.Forms.ImageList(Me.components)
        Me.Label2 = New System.Windows.Forms.Label()
        Me.IconPositionSelection = New System.Windows.Forms.ComboBox()
        Me.IconSizeSelection = New System.Windows.Forms.ComboBox()
        Me.IconPanel = New System.Windows.Forms.Panel()
        Me.IconColorSelection = New LMWebCreatorKernelRes10.UCLibColorCombo()
        Me.IconSelectionComboBox = New System.Windows.Forms.ComboBox()
        Me.ImagePanel = New System.Windows.Forms.Panel()
        Me.txtFilename = New LMUtilRes10.LMPathBox()
        Me.butFNSelUp = New System.Windows.Forms.Button()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.iconSizeLabel = New System.Windows.Forms.Label()
        Me.Label5 = New System.Windows.Forms.Label()
        Me.LibraryRadio = New System.Windows.Forms.RadioButton()
        Me.ImageRadio = New System.Windows.Forms.RadioButton()
        Me.ButtonSizeSelection = New System.Windows.Forms.ComboBox()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.UCStyleCSS1 = New LMWebCreatorKernelRes10.UCLibColorCombo()
        Me.LmShadowLine1 = New LMUtilRes10.LMShadowLine()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.LmShadowLine2 = New LMUtilRes10.LMShadowLine()
        Me.Label8 = New System.Windows.Forms.Label()
        Me.Label9 = New System.Windows.Forms.Label()
        Me.LmShadowLine3 = New LMUtilRes10.LMShadowLine()
        Me.NoneRadio = New System.Windows.Forms.RadioButton()
        Me.UcManageNameAndAlt1 = New LMWebCreatorKernelRes10.UCManageNameAndAlt()
        Me.UCBorderStyleCSS = New LMWebCreatorKernelRes10.UCLibColorCombo()
        Me.BorderThicknessLabel = New System.Windows.Forms.Label()
        Me.BorderThicknessComboBox = New System.Windows.Forms.ComboBox()
        Me.IconPanel.SuspendLayout()
        Me.ImagePanel.SuspendLayout()
        Me.SuspendLayout()
        '
        'txtRaised
        '
        resources.ApplyResources(Me.txtRaised, "txtRaised")
        Me.txtRaised.Name = "txtRaised"
        '
        'Label6
        '
        resources.ApplyResources(Me.Label6, "Label6")
        Me.Label6.Name = "Label6"
        '
        'ButPrjH1
        '
        resources.ApplyResources(Me.ButPrjH1, "ButPrjH1")
        Me.ButPrjH1.ImageList = Me.ImageUtilList
        Me.ButPrjH1.Name = "ButPrjH1"
        Me.ButPrjH1.UseVisualStyleBackColor = True
        '
        'ImageUtilList
        '
        Me.ImageUtilList.ImageStream = CType(resources.GetObject("ImageUtilList.ImageStream"), System.Windows.Forms.ImageListStreamer)
        Me.ImageUtilList.TransparentColor = System.Drawing.Color.Fuchsia
        Me.ImageUtilList.Images.SetKeyName(0, "font.bmp")
        '
        'Label2
        '
        resources.ApplyResources(Me.Label2, "Label2")
        Me.Label2.Name = "Label2"
        '
        'IconPositionSelection
        '
        resources.ApplyResources(Me.IconPositionSelection, "IconPositionSelection")
        Me.IconPositionSelection.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.IconPositionSelection.FormattingEnabled = True
        Me.IconPositionSelection.Name = "IconPositionSelection"
        '
        'IconSizeSelection
        '
        resources.ApplyResources(Me.IconSizeSelection, "IconSizeSelection")
        Me.IconSizeSelection.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.IconSizeSelection.FormattingEnabled = True
        Me.IconSizeSelection.Name = "IconSizeSelection"
        '
        'IconPanel
        '
        resources.ApplyResources(Me.IconPanel, "IconPanel")
        Me.IconPanel.Controls.Add(Me.IconColorSelection)
        Me.IconPanel.Controls.Add(Me.IconSelectionComboBox)
        Me.IconPanel.Controls.Add(Me.ImagePanel)
        Me.IconPanel.Controls.Add(Me.Label1)
        Me.IconPanel.Controls.Add(Me.iconSizeLabel)
        Me.IconPanel.Controls.Add(Me.IconSizeSelection)
        Me.IconPanel.Name = "IconPanel"
        '
        'IconColorSelection
        '
        resources.ApplyResources(Me.IconColorSelection, "IconColorSelection")
        Me.IconColorSelection.CheckBoxTrans = False
        Me.IconColorSelection.ComboOffsetX = 64
        Me.IconColorSelection.Couleur = "GlobalColor1"
        Me.IconColorSelection.HideTrans = False
        Me.IconColorSelection.LabelOffsetX = 0
        Me.IconColorSelection.Name = "IconColorSelection"
        Me.IconColorSelection.NoPalette = False
        '
        'IconSelectionComboBox
        '
        resources.ApplyResources(Me.IconSelectionComboBox, "IconSelectionComboBox")
        Me.IconSelectionComboBox.DrawMode = System.Windows.Forms.DrawMode.OwnerDrawFixed
        Me.IconSelectionComboBox.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.IconSelectionComboBox.FormattingEnabled = True
        Me.IconSelectionComboBox.Name = "IconSelectionComboBox"
        '
        'ImagePanel
        '
        resources.ApplyResources(Me.ImagePanel, "ImagePanel")
        Me.ImagePanel.Controls.Add(Me.txtFilename)
        Me.ImagePanel.Controls.Add(Me.butFNSelUp)
        Me.ImagePanel.Name = "ImagePanel"
        '
        'txtFilename
        '
        resources.ApplyResources(Me.txtFilename, "txtFilename")
        Me.txtFilename.Name = "txtFilename"
        '
        'butFNSelUp
        '
        resources.ApplyResources(Me.butFNSelUp, "butFNSelUp")
        Me.butFNSelUp.Name = "butFNSelUp"
        '
        'Label1
        '
        resources.ApplyResources(Me.Label1, "Label1")
        Me.Label1.Name = "Label1"
        '
        'iconSizeLabel
        '
        resources.ApplyResources(Me.iconSizeLabel, "iconSizeLabel")
        Me.iconSizeLabel.Name = "iconSizeLabel"
        '
        'Label5
        '
        resources.ApplyResources(Me.Label5, "Label5")
        Me.Label5.Name = "Label5"
        '
        'LibraryRadio
        '
        resources.ApplyResources(Me.LibraryRadio, "LibraryRadio")
        Me.LibraryRadio.Name = "LibraryRadio"
        Me.LibraryRadio.TabStop = True
        Me.LibraryRadio.UseVisualStyleBackColor = True
        '
        'ImageRadio
        '
        resources.ApplyResources(Me.ImageRadio, "ImageRadio")
        Me.ImageRadio.Name = "ImageRadio"
        Me.ImageRadio.TabStop = True
        Me.ImageRadio.UseVisualStyleBackColor = True
        '
        'ButtonSizeSelection
        '
        resources.ApplyResources(Me.ButtonSizeSelection, "ButtonSizeSelection")
        Me.ButtonSizeSelection.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.ButtonSizeSelection.FormattingEnabled = True
        Me.ButtonSizeSelection.Name = "ButtonSizeSelection"
        '
        'Label3
        '
        resources.ApplyResources(Me.Label3, "Label3")
        Me.Label3.Name = "Label3"
        '
        'UCStyleCSS1
        '
        resources.ApplyResources(Me.UCStyleCSS1, "UCStyleCSS1")
        Me.UCStyleCSS1.CheckBoxTrans = False
        Me.UCStyleCSS1.ComboOffsetX = 64
        Me.UCStyleCSS1.Couleur = "GlobalColor1"
        Me.UCStyleCSS1.HideTrans = False
        Me.UCStyleCSS1.LabelOffsetX = 0
        Me.UCStyleCSS1.Name = "UCStyleCSS1"
        Me.UCStyleCSS1.NoPalette = False
        '
        'LmShadowLine1
        '
        resources.ApplyResources(Me.LmShadowLine1, "LmShadowLine1")
        Me.LmShadowLine1.Name = "LmShadowLine1"
        '
        'Label4
        '
        resources.ApplyResources(Me.Label4, "Label4")
        Me.Label4.Name = "Label4"
        '
        'LmShadowLine2
        '
        resources.ApplyResources(Me.LmShadowLine2, "LmShadowLine2")
        Me.LmShadowLine2.Name = "LmShadowLine2"
        '
        'Label8
        '
        resources.ApplyResources(Me.Label8, "Label8")
        Me.Label8.Name = "Label8"
        '
        'Label9
        '
        resources.ApplyResources(Me.Label9, "Label9")
        Me.Label9.Name = "Label9"
        '
        'LmShadowLine3
        '
        resources.ApplyResources(Me.LmShadowLine3, "LmShadowLine3")
        Me.LmShadowLine3.Name = "LmShadowLine3"
        '
        'NoneRadio
        '
        resources.ApplyResources(Me.NoneRadio, "NoneRadio")
        Me.NoneRadio.Name = "NoneRadio"
        Me.NoneRadio.TabStop = True
        Me.NoneRadio.UseVisualStyleBackColor = True
        '
        'UcManageNameAndAlt1
        '
        resources.ApplyResources(Me.UcManageNameAndAlt1, "UcManageNameAndAlt1")
        Me.UcManageNameAndAlt1.Name = "UcManageNameAndAlt1"
        '
        'UCBorderStyleCSS
        '
        resources.ApplyResources(Me.UCBorderStyleCSS, "UCBorderStyleCSS")
        Me.UCBorderStyleCSS.CheckBoxTrans = False
        Me.UCBorderStyleCSS.ComboOffsetX = 64
        Me.UCBorderStyleCSS.Couleur = "GlobalColor2"
        Me.UCBorderStyleCSS.HideTrans = False
        Me.UCBorderStyleCSS.LabelOffsetX = 0
        Me.UCBorderStyleCSS.Name = "UCBorderStyleCSS"
        Me.UCBorderStyleCSS.NoPalette = False
        '
        'BorderThicknessLabel
        '
        resources.ApplyResources(Me.BorderThicknessLabel, "BorderThicknessLabel")
        Me.BorderThicknessLabel.Name = "BorderThicknessLabel"
        '
        'BorderThicknessComboBox
        '
        resources.ApplyResources(Me.BorderThicknessComboBox, "BorderThicknessComboBox")
        Me.BorderThicknessComboBox.FormattingEnabled = True
        Me.BorderThicknessComboBox.Name = "BorderThicknessComboBox"
        '
        'TabSimpleButton
        '
        resources.ApplyResources(Me, "$this")
        Me.Controls.Add(Me.BorderThicknessComboBox)
        Me.Controls.Add(Me.BorderThicknessLabel)
        Me.Controls.Add(Me.UCBorderStyleCSS)
        Me.Controls.Add(Me.NoneRadio)
        Me.Controls.Add(Me.Label9)
        Me.Controls.Add(Me.ImageRadio)
        Me.Controls.Add(Me.LmShadowLine3)
        Me.Controls.Add(Me.Label8)
        Me.Controls.Add(Me.LmShadowLine2)
        Me.Controls.Add(Me.Label4)
        Me.Controls.Add(Me.LmShadowLine1)
        Me.Controls.Add(Me.Label3)
        Me.Controls.Add(Me.ButtonSizeSelection)
        Me.Controls.Add(Me.LibraryRadio)
        Me.Controls.Add(Me.Label5)
        Me.Controls.Add(Me.IconPanel)
        Me.Controls.Add(Me.ButPrjH1)
        Me.Controls.Add(Me.IconPositionSelection)
        Me.Controls.Add(Me.Label2)
        Me.Controls.Add(Me.UCStyleCSS1)
        Me.Controls.Add(Me.UcManageNameAndAlt1)
        Me.Controls.Add(Me.txtRaised)
        Me.Controls.Add(Me.Label6)
        Me.Name = "TabSimpleButton"
        Me.IconPanel.ResumeLayout(False)
        Me.IconPanel.PerformLayout()
        Me.ImagePanel.ResumeLayout(False)
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub

    Friend WithEvents txtRaised As System.Windows.Forms.TextBox
    Friend WithEvents Label6 As System.Windows.Forms.Label
    Friend WithEvents ButPrjH1 As System.Windows.Forms.Button
    Friend WithEvents ImageUtilList As System.Windows.Forms.ImageList
    Public WithEvents IconColorSelection As LMWebCreatorKernelRes10.UCLibColorCombo
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents IconPositionSelection As System.Windows.Forms.ComboBox
    Friend WithEvents IconSizeSelection As System.Windows.Forms.ComboBox
    Friend WithEvents IconPanel As System.Windows.Forms.Panel
    Friend WithEvents ImagePanel As System.Windows.Forms.Panel
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents LibraryRadio As System.Windows.Forms.RadioButton
    Friend WithEvents ImageRadio As System.Windows.Forms.RadioButton
    Friend WithEvents txtFilename As LMUtilRes10.LMPathBox
    Friend WithEvents butFNSelUp As System.Windows.Forms.Button
    Friend WithEvents IconSelectionComboBox As System.Windows.Forms.ComboBox
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents ButtonSizeSelection As System.Windows.Forms.ComboBox
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents iconSizeLabel As System.Windows.Forms.Label
    Friend WithEvents LmShadowLine1 As LMUtilRes10.LMShadowLine
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents LmShadowLine2 As LMUtilRes10.LMShadowLine
    Friend WithEvents Label8 As System.Windows.Forms.Label
    Friend WithEvents Label9 As System.Windows.Forms.Label
    Friend WithEvents LmShadowLine3 As LMUtilRes10.LMShadowLine
    Friend WithEvents NoneRadio As System.Windows.Forms.RadioButton
    Friend WithEvents UcManageNameAndAlt1 As LMWebCreatorKernelRes10.UCManageNameAndAlt
    Public WithEvents UCBorderStyleCSS As LMWebCreatorKernelRes10.UCLibColorCombo
    Friend WithEvents BorderThicknessLabel As System.Windows.Forms.Label
    Friend WithEvents BorderThicknessComboBox As System.Windows.Forms.ComboBox
    Public WithEvents UCStyleCSS1 As LMWebCreatorKernelRes10.UCLibColorCombo
End Class
