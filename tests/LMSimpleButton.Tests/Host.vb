Imports System.Reflection

<Assembly: CollectionBehavior(DisableTestParallelization:=True)>

''' <summary>What the builder does around a button: create it, export it, preview it, edit it.</summary>
Module Host
    Function NewButton() As OBJSimpleButton
        Return New OBJSimpleButton(New CLMObject("SimpleButton1", 100, 84))
    End Function

    ''' <summary>A button whose every setting differs from a new one's.</summary>
    Function ButtonWithOtherSettings() As OBJSimpleButton
        Dim button As OBJSimpleButton = NewButton()
        button.m_text = "Contact"
        button.m_Color = "GlobalColor3"
        button.m_BorderColor = "Transparent"
        button.m_BorderThickness = "4"
        button.m_iconColor = "GlobalColor1"
        button.m_iconClassName = "fa-star"
        button.m_textPos = OBJSimpleButton.TextPosition.TOP
        button.m_iconType = OBJSimpleButton.IconType.IMAGE
        button.m_iconImgSrc = "/site/logo.png"
        button.setButtonSize(OBJSimpleButton.ButtonSize.SMALL)
        Return button
    End Function

    ''' <summary>The exported CSS, HTML and DHTML line, each written through a KernFileIO that reports success.</summary>
    Function Export(button As OBJSimpleButton) As String()
        Dim tabIndex As Integer = 0
        Dim writers As Func(Of KernFileIO.KernFileIO, Boolean)() = {
            Function(fio) button.ExportCSSObject(fio, "", "", "", 1, True, 0, 0, 0, 0),
            Function(fio) button.ExportHTMLLayoutObjectPre(fio, "", "", "", "", tabIndex),
            Function(fio) button.ExportToDHTML(fio, "", "'SimpleButton1'")}
        Return writers.Select(Function(write)
                                  Dim file As String = IO.Path.GetTempFileName()
                                  Using fio As New KernFileIO.KernFileIO(file)
                                      Assert.True(write(fio))
                                  End Using
                                  Return IO.File.ReadAllText(file)
                              End Function).ToArray()
    End Function

    ''' <summary>Raises a control's event as a person's action would, through its On method.</summary>
    Sub Raise(control As Control, onEvent As String, e As EventArgs)
        control.GetType().GetMethod(onEvent, BindingFlags.NonPublic Or BindingFlags.Instance).Invoke(control, {e})
    End Sub

    ''' <summary>Answers the modal dialog that the action opens; False when none opens.</summary>
    Function AnswerDialog(action As Action, answer As Action(Of Form)) As Boolean
        Dim opened As Boolean = False
        Using timer As New Timer With {.Interval = 200}
            AddHandler timer.Tick, Sub()
                                       Dim dialog As Form = Application.OpenForms.Cast(Of Form).FirstOrDefault(Function(f) f.Modal)
                                       If dialog Is Nothing Then Return
                                       timer.Stop()
                                       opened = True
                                       answer(dialog)
                                   End Sub
            timer.Start()
            action()
        End Using
        Return opened
    End Function
End Module

''' <summary>The editing panel on a shown form, bound to a button, with the preview it renders.</summary>
Class EditedButton
    Implements IDisposable

    Public ReadOnly Kernel As New CLMKernel()
    Public ReadOnly Button As OBJSimpleButton = NewButton()
    Public ReadOnly Tab As New TabSimpleButton()
    Public Preview As String = ""
    Private ReadOnly m_form As New Form()

    Sub New()
        AddHandler Button.Regenerated, Sub(css, html) Preview = css & html
        Tab.m_kernel = Kernel
        m_form.Controls.Add(Tab)
        m_form.Show()
        Tab.Reset(Button, Button.m_objectwrp)
    End Sub

    ''' <summary>Picks a colour in one of the panel's colour combos, as a person does.</summary>
    Shared Sub Pick(colorCombo As Control, name As String)
        colorCombo.Controls.OfType(Of ComboBox)().Single().SelectedItem = name
    End Sub

    Sub Dispose() Implements IDisposable.Dispose
        m_form.Dispose()
    End Sub
End Class

Module Controls
    ''' <summary>The control of that type and text among all that the root holds.</summary>
    Function Find(Of T As Control)(root As Control, text As String) As T
        For Each child As Control In root.Controls
            If TypeOf child Is T AndAlso child.Text = text Then Return CType(child, T)
            Dim found As T = Find(Of T)(child, text)
            If found IsNot Nothing Then Return found
        Next
        Return Nothing
    End Function
End Module
