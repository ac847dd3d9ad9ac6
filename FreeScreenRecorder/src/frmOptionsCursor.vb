''' <summary>
''' More cursor settings of the options: whether the capture highlights the cursor.
''' </summary>
Public Class frmOptionsCursor
    Inherits Form

    Private ReadOnly cbHighlight As New CheckBox With {.Left = 12, .Top = 14, .AutoSize = True}
    Private ReadOnly btnOK As New Button With {.Left = 154, .Top = 50, .Width = 75}
    ''' <summary>
    ''' Cancel closes the dialog through its DialogResult without touching Config.
    ''' </summary>
    Private ReadOnly btnCancel As New Button With {.Left = 235, .Top = 50, .Width = 75, .DialogResult = DialogResult.Cancel}

    Public Sub New()
        FormBorderStyle = FormBorderStyle.FixedDialog
        StartPosition = FormStartPosition.CenterScreen
        MaximizeBox = False
        MinimizeBox = False
        ClientSize = New Size(322, 86)
        Controls.AddRange({cbHighlight, btnOK, btnCancel})
        AcceptButton = btnOK
        CancelButton = btnCancel
        ' OK writes the check box to Config before setting DialogResult, which closes the modal
        ' dialog; Cancel leaves Config.mouseHighlight unchanged.
        AddHandler btnOK.Click, Sub()
                                    Config.mouseHighlight = cbHighlight.Checked
                                    DialogResult = DialogResult.OK
                                End Sub
    End Sub

    Protected Overrides Sub OnLoad(ByVal e As EventArgs)
        MyBase.OnLoad(e)
        ' Texts and the check state are set on each load from Lang and Config, not in the
        ' constructor.
        Text = Lang.optionsMouseMoreSettings
        cbHighlight.Text = Lang.optionsMouseHighlight
        btnOK.Text = Lang.btnOK
        btnCancel.Text = Lang.btnCancel
        cbHighlight.Checked = Config.mouseHighlight
    End Sub
End Class
