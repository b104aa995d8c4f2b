Imports System.Reflection

''' <summary>
''' Answers the modal dialogs that the program opens, as a user would: a timer ticks inside the
''' dialog's own message loop, finds it and fills or clicks it.
''' </summary>
Friend Module Dialogs

    Function WhenShown(ByVal answer As Action(Of Form)) As Timer
        Dim t As New Timer With {.Interval = 100}
        AddHandler t.Tick, Sub()
                               For Each f As Form In Application.OpenForms
                                   If f.Modal AndAlso f.Visible Then
                                       t.Dispose()
                                       answer(f)
                                       Exit For
                                   End If
                               Next
                           End Sub
        t.Start()
        Return t
    End Function

    Function Ctl(Of T As Control)(ByVal parent As Control, ByVal name As String) As T
        Return CType(parent.Controls.Find(name, True)(0), T)
    End Function

    Sub ClickButton(ByVal dialog As Form, ByVal text As String)
        For Each c As Control In dialog.Controls
            If TypeOf c Is Button AndAlso c.Text = text Then CType(c, Button).PerformClick() : Return
        Next
        Throw New ArgumentException("no button " & text & " in " & dialog.Text)
    End Sub

    ''' <summary>Clicks a control that has no PerformClick, such as a label.</summary>
    Sub Click(ByVal c As Control)
        GetType(Control).GetMethod("OnClick", BindingFlags.NonPublic Or BindingFlags.Instance).Invoke(c, {EventArgs.Empty})
    End Sub

    ''' <summary>Picks a file in an open-file dialog.</summary>
    Function PickFile(ByVal path As String) As Action(Of Form)
        Return Sub(d)
                   For Each c As Control In d.Controls
                       If TypeOf c Is ComboBox AndAlso CType(c, ComboBox).DropDownStyle <> ComboBoxStyle.DropDownList Then c.Text = path
                   Next
                   ClickButton(d, "Open")
               End Sub
    End Function

    ''' <summary>Clicks the swatch of a base colour in a colour dialog, then OK.</summary>
    Function PickColour(ByVal colour As Color) As Action(Of Form)
        Return Sub(d)
                   Dim swatches As Control = d.Controls.OfType(Of Control)().First(Function(c) c.GetType().Name = "BaseColorControl")
                   Dim swatch As Control = swatches.Controls.OfType(Of Control)().First(
                       Function(c) colour.Equals(c.GetType().GetField("internalcolor", BindingFlags.NonPublic Or BindingFlags.Instance)?.GetValue(c)))
                   Click(swatch)
                   ClickButton(d, "OK")
               End Sub
    End Function

    ''' <summary>The text of a message box, kept by Mono's message box form.</summary>
    Function MessageText(ByVal box As Form) As String
        Return box.GetType().GetField("msgbox_text", BindingFlags.NonPublic Or BindingFlags.Instance).GetValue(box)
    End Function

End Module
