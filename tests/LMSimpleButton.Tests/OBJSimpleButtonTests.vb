''' <summary>
''' Each test builds a button with NewButton, sets its public fields, then checks what it produces:
''' the three Export strings (CSS, layout HTML and DHTML line), the html raised by Regenerated, or
''' the size and flags after setButtonSize. Most asserts compare whole strings, so spacing and
''' vbCrLf line ends matter. Expected colours are GlobalColors values, such as #F2F2F2 for
''' GlobalColor2 and #E8A33D for GlobalRollover.
''' </summary>
Public Class OBJSimpleButtonTests
    ''' <summary>
    ''' Every layout HTML starts with this. The id is the object name that NewButton gives, and the
    ''' IE-before-9 style rule is left open so each test appends its own declarations, the closing
    ''' brace, the divs and the closing tag.
    ''' </summary>
    Private Const Head As String = "<button id='SimpleButton1' type='button' class='btn btn-default'><!--[if lt IE 9]><style type='text/css'>#SimpleButton1 { background:transparent;"

    ''' <summary>
    ''' With the default text position and a font icon, the icon div comes before the text div, and
    ''' lfItalic and lfUnderline of 1 become font-style and text-decoration.
    ''' </summary>
    <Fact>
    Sub Export_WritesTextUnderALibraryIcon()
        Dim button As OBJSimpleButton = NewButton()
        button.m_text = "Contact"
        button.m_iconClassName = "fa-envelope"
        button.m_textFont.lfItalic = 1
        button.m_textFont.lfUnderline = 1
        button.m_textFont.col = Color.FromArgb(255, 0, 0)

        Dim exported As String() = Export(button)

        Assert.Equal("#SimpleButton1{ font-style:italic; text-decoration:underline; font-weight:400; font-family:""Arial""; font-size:11px !important; color:rgb(255, 0, 0); text-shadow: 0 0px; }" & vbCrLf & vbCrLf &
                     "#SimpleButton1 {background-color: #F2F2F2;}" & vbCrLf &
                     "#SimpleButton1 > div > i {color: #E8A33D;}" & vbCrLf &
                     "#SimpleButton1 {border: 1px solid #E8A33D;}" & vbCrLf &
                     "#SimpleButton1:focus {outline:0}" & vbCrLf, exported(0))
        Assert.Equal(Head & "}</style><![endif]--><div><i class='fa fa-envelope fa-3x'></i></div><div>Contact</div></button>", exported(1))
        Assert.Equal("LMObjects[objindex++] = LMDiv('SimpleButton1');", exported(2))
    End Sub

    ''' <summary>
    ''' TextPosition.TOP puts the text div first. The exported src keeps only the file name, so
    ''' /site/images/logo.png becomes logo.png.
    ''' </summary>
    <Fact>
    Sub Export_WritesTextAboveAnImageBesideThePage()
        Dim button As OBJSimpleButton = NewButton()
        button.m_text = "Contact"
        button.m_textPos = OBJSimpleButton.TextPosition.TOP
        button.m_iconType = OBJSimpleButton.IconType.IMAGE
        button.m_iconImgSrc = "/site/images/logo.png"
        button.setIconSize(OBJSimpleButton.IconSize.SMALL)

        Dim exported As String() = Export(button)

        ' IconSize.SMALL gives a 28px cap and the img-size-fa-2x class.
        Assert.Contains("#SimpleButton1 > div > img {max-width: 28px; max-height: 28px;}", exported(0))
        Assert.DoesNotContain("> div > i {", exported(0))
        Assert.Equal(Head & "}</style><![endif]--><div>Contact</div><div><img class='img-size-fa-2x' src='logo.png'></div></button>", exported(1))
    End Sub

    ''' <summary>
    ''' With TextPosition.NONE the text "Contact" is dropped, which leaves one empty div. A
    ''' Transparent border also adds border-color:transparent to the IE rule.
    ''' </summary>
    <Fact>
    Sub Export_WithoutIconOrText_LeavesAnEmptyIconAndATransparentBorder()
        Dim button As OBJSimpleButton = NewButton()
        button.m_text = "Contact"
        button.m_textPos = OBJSimpleButton.TextPosition.NONE
        button.m_iconType = OBJSimpleButton.IconType.NONE
        button.m_BorderColor = "Transparent"

        Dim exported As String() = Export(button)

        Assert.Contains("#SimpleButton1 {border: 1px solid transparent;}", exported(0))
        Assert.Equal(Head & "border-color:transparent;}</style><![endif]--><div></div></button>", exported(1))
    End Sub

    ''' <summary>
    ''' Unlike export, the preview keeps the whole path and writes it as a file URI with forward
    ''' slashes. The default icon size gives img-size-fa-3x.
    ''' </summary>
    <Fact>
    Sub ReGenerate_PreviewsTheImageFromItsFilePath()
        Dim button As OBJSimpleButton = NewButton()
        button.m_iconType = OBJSimpleButton.IconType.IMAGE
        button.m_iconImgSrc = "C:\site\images\logo.png"
        Dim preview As String = Nothing
        AddHandler button.Regenerated, Sub(css, html) preview = html

        button.ReGenerate()

        Assert.StartsWith("<div style=' ;'>", preview)
        Assert.Contains("<img class='img-size-fa-3x' src='file:///C:/site/images/logo.png'>", preview)
    End Sub

    ''' <summary>
    ''' BIG sets the object to 130 by 110 and m_iconSize to 4, with only bMove set. CUSTOM keeps
    ''' that size but sets all four edge flags and the last two tab flags.
    ''' </summary>
    <Fact>
    Sub SetButtonSize_ResizesTheObject_AndOnlyCustomFreesTheEdges()
        Dim button As OBJSimpleButton = NewButton()
        Dim bMove, bProportional, bLeft, bTop, bRight, bBottom As Boolean
        Dim tab As New LMWebCreatorKernelRes10.HostTab()

        button.setButtonSize(OBJSimpleButton.ButtonSize.BIG)
        button.GetAnchorFlags(bMove, bProportional, bLeft, bTop, bRight, bBottom)
        button.SetTabPosition(tab)

        Assert.Equal({130, 110, 4}, {button.m_objectwrp.width, button.m_objectwrp.height, button.m_iconSize})
        Assert.Equal({True, False, False, False, False, False}, {bMove, bProportional, bLeft, bTop, bRight, bBottom})
        Assert.Equal({True, True, True, False, False, True, False, False}, tab.Flags)

        button.setButtonSize(OBJSimpleButton.ButtonSize.CUSTOM)
        button.GetAnchorFlags(bMove, bProportional, bLeft, bTop, bRight, bBottom)
        button.SetTabPosition(tab)

        Assert.Equal({130, 110, 4}, {button.m_objectwrp.width, button.m_objectwrp.height, button.m_iconSize})
        Assert.Equal({True, True, True, True}, {bLeft, bTop, bRight, bBottom})
        ' Skip(6) must leave exactly two items, so the tab still holds eight flags after CUSTOM.
        Assert.Equal({True, True}, tab.Flags.Skip(6))
        button.SetTabOptions(tab)
        Assert.Equal("Simple Button", tab.Title)
    End Sub

    ''' <summary>
    ''' Compares each public field that OBJSimpleButton itself declares, except m_netcomclass and
    ''' m_vbh, so a new field is checked without editing this test. ButtonWithOtherSettings makes
    ''' those fields differ from a new button's, so a field that is not copied shows up as a
    ''' failure.
    ''' </summary>
    <Fact>
    Sub CopyFrom_TakesEverySetting()
        Dim source As OBJSimpleButton = ButtonWithOtherSettings()
        source.m_content = New LitJson.JsonData("{}")
        source.m_textFont = New LMUtilRes10.CLogFont("Verdana", -14, 700)
        Dim copy As OBJSimpleButton = NewButton()

        copy.CopyFrom(source)

        For Each field In GetType(OBJSimpleButton).GetFields().Where(Function(f) f.DeclaringType Is GetType(OBJSimpleButton) AndAlso f.Name <> "m_netcomclass" AndAlso f.Name <> "m_vbh")
            Assert.Equal(field.GetValue(source), field.GetValue(copy))
        Next
    End Sub
End Class
