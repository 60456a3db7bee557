' Does the builder's part for one button: the kernel, the page object, the editing panel beside
' the property grid, a preview page written at each ReGenerate, and the export.
Module Program
    ''' <summary>
    ''' PageHead is shared by preview.html and export.html. It stops inside an open style element,
    ''' so every caller appends CSS and then closes style and head itself. It also links the Font
    ''' Awesome stylesheet from a local file.
    ''' </summary>
    Private Const PageHead As String = "<!DOCTYPE html><html><head><meta charset='utf-8'>" &
        "<link rel='stylesheet' href='file:///usr/share/fonts-font-awesome/css/font-awesome.min.css'><style>"
    ''' <summary>
    ''' Main sets m_folder once, before any write. The Regenerated handler and Export both write
    ''' under it.
    ''' </summary>
    Private m_folder As String

    <STAThread>
    Sub Main(args As String())
        ' The folder is the first argument, or the current directory when there is none. It is
        ' made absolute, and CreateDirectory does nothing when the folder already exists.
        m_folder = Path.GetFullPath(If(args.Length > 0, args(0), "."))
        Directory.CreateDirectory(m_folder)

        Dim kernel As New CLMKernel()
        Dim objwrp As New CLMObject("SimpleButton1", 100, 84)
        Dim button As New OBJSimpleButton(objwrp)
        ' Each ReGenerate overwrites preview.html completely, putting the CSS inside the style
        ' element that PageHead opened.
        AddHandler button.Regenerated, Sub(css, html) File.WriteAllText(Path.Combine(m_folder, "preview.html"),
                                                                        PageHead & css & "</style></head><body>" & html & "</body></html>")

        Dim tab As New TabSimpleButton() With {.m_kernel = kernel, .Dock = DockStyle.Left}
        tab.Reset(button, objwrp)

        Dim grid As New PropertyGrid() With {.Dock = DockStyle.Fill}
        Dim properties As SimpleButtonPropertyClass = button.GetPropertyClass()
        properties.Init(kernel, grid)
        grid.SelectedObject = properties
        ' After any grid edit, the preview is rebuilt and the panel is refilled, so its controls
        ' show values changed through the grid, such as a chosen size.
        AddHandler grid.PropertyValueChanged, Sub()
                                                  button.ReGenerate()
                                                  tab.Reset(button, objwrp)
                                              End Sub

        Dim exportButton As New Button() With {.Text = "Exporter", .Dock = DockStyle.Bottom}
        AddHandler exportButton.Click, Sub() Export(button)

        Dim form As New Form() With {.Text = button.GetPresetName(), .Width = 720, .Height = 520}
        form.Controls.AddRange({grid, tab, exportButton})
        ' This first ReGenerate writes preview.html before the window opens, so the page exists
        ' before any edit.
        button.ReGenerate()
        Application.Run(form)
    End Sub

    ''' <summary>Writes export.html, with the button's image copied beside it.</summary>
    Private Sub Export(button As OBJSimpleButton)
        Dim tabIndex As Integer = 0
        ' Using closes export.html even if one of the export calls throws.
        Using fio As New KernFileIO.KernFileIO(Path.Combine(m_folder, "export.html"))
            fio.WriteString(PageHead)
            button.ExportCSSObject(fio, "", "", "", 1, True, 0, 0, 0, 0)
            fio.WriteString("</style></head><body>")
            button.ExportHTMLLayoutObjectPre(fio, "", "", "", "", tabIndex)
            ' LMObjects, objindex and LMDiv are defined before ExportToDHTML writes its line,
            ' which uses all three (the tests expect LMObjects[objindex++] =
            ' LMDiv('SimpleButton1');).
            fio.WriteString("<script>var LMObjects = [], objindex = 0; function LMDiv(name) { return document.getElementById(name); }")
            button.ExportToDHTML(fio, "", "'" & button.ObjectName & "'")
            fio.WriteString("</script></body></html>")
        End Using
        ' The tests expect the exported img src to be the bare file name. Copying the image under
        ' that name beside export.html matches it, and an existing copy is overwritten.
        If button.m_iconImgSrc <> "" Then File.Copy(button.m_iconImgSrc, Path.Combine(m_folder, Path.GetFileName(button.m_iconImgSrc)), True)
    End Sub
End Module
