' Defines a page-designer object that draws a button holding an optional icon and a text label.
' The icon is either a font glyph or an image, and the label sits above or below it.
' BuildHTMLString writes the markup for both the exported page and the preview, and BuildCSSString
' writes the style rules from the font, colour and border fields. Both read the same public
' fields, which the property class and CopyFrom write. setButtonSize turns a preset into fixed
' pixel dimensions taken from tables the constructor fills. CUSTOM keeps the user's own size and
' unlocks the resize anchors and position fields.
Imports System.IO
Imports LMUtilRes10
Imports KernelManageObject
Imports LitJson
Imports LMWebCreatorKernelRes10

Partial Public Class OBJSimpleButton
    Inherits CLMManageObjectSnap

    ''' <summary>
    ''' The values 1 to 5 are the keys of the size tables and also index the label array in the
    ''' property class. CUSTOM (0) means no preset applies.
    ''' </summary>
    Public Enum ButtonSize
        CUSTOM = 0
        VERY_SMALL = 1
        SMALL = 2
        NORMAL = 3
        BIG = 4
        VERY_BIG = 5
    End Enum

    Public Enum TextPosition
        NONE = 0
        BOTTOM = 1
        TOP = 2
    End Enum

    ''' <summary>
    ''' These values are the N in the fa-Nx class names written into the markup. They also match
    ''' ButtonSize 1 to 5, so setButtonSize can cast from one enum to the other.
    ''' </summary>
    Public Enum IconSize
        VERY_SMALL = 1
        SMALL = 2
        NORMAL = 3
        BIG = 4
        VERY_BIG = 5
    End Enum

    Public Enum IconType
        NONE = 0
        ICON = 1
        IMAGE = 2
    End Enum

    ''' <summary>
    ''' The constructor creates this with this object, and GetPropertyClass hands it to the property
    ''' grid.
    ''' </summary>
    Public m_netcomclass As SimpleButtonPropertyClass

    Private m_ResMan As System.Resources.ResourceManager = New System.Resources.ResourceManager("LMSimpleButton.strings", Me.[GetType]().Assembly)
    Public m_vbh As VBHelpers = New VBHelpers()

    Public m_content As LitJson.JsonData

    Private Const GFL_LOCAL As Integer = 1
    Private Const GFL_UNC As Integer = 4
    ''' <summary>
    ''' The constructor fills these tables for the sizes 1 to 5 only. CUSTOM has no entry, so
    ''' setButtonSize leaves before any lookup when the size is CUSTOM.
    ''' </summary>
    Private buttonWidths As New Dictionary(Of ButtonSize, Integer)
    Private buttonHeights As New Dictionary(Of ButtonSize, Integer)
    Private iconImgWidths As New Dictionary(Of IconSize, Integer)

    ''' <summary>
    ''' The colour fields hold colour names, not CSS values; GlobalColors.ToCSS resolves them each
    ''' time the CSS is built.
    ''' </summary>
    Public m_Color As String = "GlobalColor2"
    Public m_BorderColor As String = "GlobalRollover"
    Public m_BorderThickness As String = "1"
    Public m_textFont As CLogFont = New CLogFont("Arial", -11, 400I)

    Public m_iconColor As String = "GlobalRollover"
    Public m_iconClassName As String = "fa-user"

    Public m_textPos As TextPosition = TextPosition.BOTTOM
    Public m_iconType As IconType = IconType.ICON
    Public m_iconImgSrc As String = ""
    ''' <summary>
    ''' Both sizes are kept as Integer and cast back to their enum wherever they act as a dictionary
    ''' key.
    ''' </summary>
    Public m_iconSize As Integer = IconSize.NORMAL
    Public m_buttonSize As Integer = ButtonSize.NORMAL
    Public m_text As String = ""

    Public Sub New(objwrp As LMHypKernelWrp10.CLMObject)
        m_objectwrp = objwrp
        ' The arrays are read at size - 1 because the loop starts at 1. For NORMAL (3) that gives
        ' widths(2) = 100 and heights(2) = 84, and an icon width of 14 * 3 = 42.
        Dim widths() As Integer = {60, 80, 100, 130, 160}
        Dim heights() As Integer = {50, 66, 84, 110, 136}
        For size As Integer = ButtonSize.VERY_SMALL To ButtonSize.VERY_BIG
            buttonWidths.Add(size, widths(size - 1))
            buttonHeights.Add(size, heights(size - 1))
            ' fa-Nx draws the glyph N times the 14px FontAwesome base size.
            iconImgWidths.Add(size, 14 * size)
        Next
        ' The property class is built last, after the tables it can reach through setButtonSize
        ' are filled.
        m_netcomclass = New SimpleButtonPropertyClass(objwrp, Me)
    End Sub

    Protected Overloads Overrides Function BuildHTMLString(Optional rgbString As String = "") As String
        Dim baseClassHTML As String = "btn btn-default"
        Dim textHTML As String = "<div>" & m_text & "</div>"
        Dim iconHTML As String = "<div>"

        ' An image icon with no source, or the NONE type, leaves an empty div in place of the
        ' icon.
        If m_iconType = IconType.IMAGE AndAlso Not m_iconImgSrc = "" Then
            Dim imgSrcAttr As String = Me.GetImageFilenameForHTML(rgbString = "").Replace("\", "/")

            If rgbString = " " Then
                imgSrcAttr = "file:///" & imgSrcAttr
            End If

            iconHTML += "<img class='img-size-fa-" & m_iconSize & "x' src='" & imgSrcAttr & "'>"
        ElseIf m_iconType = IconType.ICON Then
            iconHTML += "<i class='fa " & m_iconClassName & " fa-" & m_iconSize & "x'></i>"
        End If

        iconHTML += "</div>"

        Dim resultHTML As String = "<button id='" & Me.ObjectName & "' type='button' class='" & baseClassHTML & "'>"
        Dim styleAttr As String = If(isBorderTransparent(), "border-color:transparent;", "")
        ' Only Internet Explorer below 9 reads this conditional block. It clears the background
        ' and, when the border colour resolves to transparent, the border colour too.
        resultHTML += "<!--[if lt IE 9]><style type='text/css'>#" & Me.ObjectName & " { background:transparent;" & styleAttr & "}</style><![endif]-->"

        ' The TOP and BOTTOM checks exclude each other, so NONE writes no text at all.
        If m_textPos = TextPosition.TOP Then
            resultHTML += textHTML
        End If

        resultHTML += iconHTML

        If m_textPos = TextPosition.BOTTOM Then
            resultHTML += textHTML
        End If

        resultHTML += "</button>"

        If Not rgbString = "" Then
            resultHTML = "<div style='" & rgbString & ";'>" & resultHTML & "</div>"
        End If

        Return resultHTML
    End Function

    Public Overrides Function ExportCSSObject(fio As KernFileIO.KernFileIO, strCSSObj As String, strCSSFrame As String, userid As String, _
                                              zindex As Integer, visible As Boolean, x As Integer, y As Integer, w As Integer, h As Integer) As Boolean
        fio.WriteString(BuildCSSString(strCSSObj))
        Return True
    End Function

    ''' <summary>
    ''' With no rule passed in, an empty rule for the object's id is the starting point.
    ''' </summary>
    Protected Overloads Overrides Function BuildCSSString(Optional strCSSObj As String = "") As String
        If strCSSObj = "" Then
            strCSSObj = "#" & Me.ObjectName & "{ }" & vbCrLf
        End If

        Dim propertiesDict As New Dictionary(Of String, String)

        ' Italic and underline are emitted only when the flag equals exactly 1.
        If m_textFont.lfItalic = 1 Then
            propertiesDict.Add("font-style", "italic")
        End If

        If m_textFont.lfUnderline = 1 Then
            propertiesDict.Add("text-decoration", "underline")
        End If

        propertiesDict.Add("font-weight", m_textFont.lfWeight)
        propertiesDict.Add("font-family", """" & m_textFont.lfFaceName.Replace("~", " ") & """")
        propertiesDict.Add("font-size", m_textFont.CreateFont().Size & "px !important")
        ' The value also carries a second declaration. A colour of (10, 20, 30) writes "rgb(10,
        ' 20, 30); text-shadow: 0 0px" into the rule.
        propertiesDict.Add("color", "rgb(" & m_textFont.col.R & ", " & m_textFont.col.G & ", " & m_textFont.col.B & "); text-shadow: 0 0px")

        strCSSObj = Me.updateStrCSSObj(strCSSObj, propertiesDict, Nothing) & vbCrLf
        strCSSObj += getCSSBgColor() & vbCrLf

        If m_iconType = IconType.ICON Then
            strCSSObj += getCSSIconBgColor() & vbCrLf
        ElseIf m_iconType = IconType.IMAGE Then
            ' The image is capped to a square of the icon width, for example 42px by 42px at
            ' NORMAL.
            strCSSObj += "#" & Me.ObjectName & " > div > img {max-width: " & iconImgWidths(CType(m_iconSize, IconSize)) & "px; max-height: " & iconImgWidths(CType(m_iconSize, IconSize)) & "px;}"
        End If

        strCSSObj += getCSSBorder() & vbCrLf
        ' Removes the focus outline that browsers draw on a clicked button.
        strCSSObj += "#" & Me.ObjectName & ":focus {outline:0}" & vbCrLf


        Return strCSSObj
    End Function

    Public Overrides Function ExportHTMLLayoutObjectPre(fio As KernFileIO.KernFileIO, strFrameStart As String, strFrameEnd As String, _
                                                        alt As String, userid As String, ByRef tab As Integer) As Boolean
        ' The empty rgbString selects export mode, so the image is referenced by file name only.
        fio.WriteString(BuildHTMLString(""))

        Return True
    End Function

    Public Overrides Function ExportToDHTML(fio As KernFileIO.KernFileIO, userid As String, strBaseParam As String) As Boolean
        ' Writes one script line that adds an LMDiv built from the base parameters to LMObjects
        ' and then increments objindex.
        fio.WriteString("LMObjects[objindex++] = LMDiv(" & strBaseParam & ");")
        Return True
    End Function

    Overrides Function GetPresetName() As String
        Return m_ResMan.GetString("RES_ABRVNAME")
    End Function

    Overrides Function GetPropertyClass() As Object
        Return Me.m_netcomclass
    End Function

    ''' <summary>
    ''' The object can always be moved. The four side anchors are on only for CUSTOM, because a
    ''' preset fixes the size.
    ''' </summary>
    Overrides Sub GetAnchorFlags(ByRef bMove As Boolean, ByRef bForceProportional As Boolean, ByRef bLeft As Boolean, ByRef bTop As Boolean, ByRef bRight As Boolean, ByRef bBottom As Boolean)
        bMove = True
        bForceProportional = False

        Dim bBtnCustom = Me.m_buttonSize = ButtonSize.CUSTOM
        bLeft = bBtnCustom
        bTop = bBtnCustom
        bRight = bBtnCustom
        bBottom = bBtnCustom
    End Sub

    Overrides Sub Destroy()
        MyBase.Destroy()
    End Sub

    Public Overrides Sub SetTabOptions(tab As [Object])
        tab.Init(m_objectwrp, m_ResMan.GetString("RES_ABRVNAME"))
        tab.Visible = True
    End Sub

    ''' <summary>
    ''' The CType throws if obj is not an OBJSimpleButton. Dimensions are not set here, and the size
    ''' tables need no copy because every constructor builds the same ones.
    ''' </summary>
    Public Overrides Sub CopyFrom(obj As CLMManageObject)
        Dim copy = CType(obj, OBJSimpleButton)
        Me.m_content = copy.m_content

        Me.m_Color = copy.m_Color
        Me.m_BorderColor = copy.m_BorderColor
        Me.m_BorderThickness = copy.m_BorderThickness
        Me.m_textFont = copy.m_textFont

        Me.m_iconColor = copy.m_iconColor
        Me.m_iconClassName = copy.m_iconClassName
        Me.m_textPos = copy.m_textPos
        Me.m_iconType = copy.m_iconType
        Me.m_iconImgSrc = copy.m_iconImgSrc
        Me.m_iconSize = copy.m_iconSize
        Me.m_buttonSize = copy.m_buttonSize
        Me.m_text = copy.m_text
    End Sub

    Overrides Function WantLink() As Integer
        Return OBJSimpleButton.GFL_LOCAL
    End Function

    Overrides Function WantDefaultMouseEvents() As Boolean
        Return True
    End Function

    Overrides Function WantDefaultVisualActions() As Boolean
        Return True
    End Function

    Overrides Function WantDefaultControlBarActions() As Boolean
        Return False
    End Function

    Overrides Function GetTabLink(tab As Object) As Object
        Return tab
    End Function

    Overrides Sub SetTabPosition(tab As Object)
        ' The last two flags follow the same CUSTOM test as GetAnchorFlags.
        Dim bAllowEditInverse As Boolean = Me.m_buttonSize = ButtonSize.CUSTOM
        tab.InitTP(m_objectwrp, True, True, True, False, False, True, bAllowEditInverse, bAllowEditInverse)

        tab.Visible = True
    End Sub

    Sub setIconSize(iconSize As IconSize)
        m_iconSize = iconSize
    End Sub

    ''' <summary>
    ''' A size other than CUSTOM also sets the object's size and the icon size of the same name.
    ''' </summary>
    Sub setButtonSize(size As ButtonSize)
        ' CUSTOM is stored too but leaves the current dimensions as they are.
        m_buttonSize = size
        If size = ButtonSize.CUSTOM Then Exit Sub
        m_objectwrp.width = buttonWidths(size)
        m_objectwrp.height = buttonHeights(size)
        ' The cast relies on ButtonSize and IconSize sharing the values 1 to 5. For example, BIG
        ' sets 130 by 110 pixels and an fa-4x icon.
        setIconSize(CType(size, IconSize))
    End Sub

    Function getCSSBgColor() As String
        Return "#" & Me.ObjectName & " {background-color: " & GlobalColors.ToCSS(m_Color) & ";}"
    End Function

    Function getCSSIconBgColor() As String
        Return "#" & Me.ObjectName & " > div > i {color: " & GlobalColors.ToCSS(m_iconColor) & ";}"
    End Function

    Function getCSSBorder() As String
        Return "#" & Me.ObjectName & " {border: " & m_BorderThickness & "px solid " & GlobalColors.ToCSS(m_BorderColor) & ";}"
    End Function

    ''' <summary>
    ''' This compares the resolved CSS text, so only colour names that ToCSS turns into
    ''' "transparent" count.
    ''' </summary>
    Function isBorderTransparent() As Boolean
        Return GlobalColors.ToCSS(m_BorderColor) = "transparent"
    End Function

    ''' <summary>
    ''' The exported page finds the image beside it; the preview reads it where it is.
    ''' </summary>
    Function GetImageFilenameForHTML(forExport As Boolean) As String
        ' For example, C:\img\a.png becomes a.png when exported.
        Return If(forExport, Path.GetFileName(m_iconImgSrc), m_iconImgSrc)
    End Function
End Class
