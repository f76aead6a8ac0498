''' <summary>
''' Shows a Windows Forms MessageBox in place of the Visual Basic MsgBox. It splits the MsgBoxStyle
''' flags into three groups by masking: buttons, icon and default button. It maps each group to its
''' MessageBox enum, shows the dialog, and maps the DialogResult back to a MsgBoxResult. Bits
''' outside the three masks, such as the modality flags, are dropped and have no effect.
''' </summary>
Public Module Module_MsgBox
    ''' <summary>
    ''' OkOnly is 0 and adds no bits; a style with no button bits falls to Case Else and shows OK.
    ''' </summary>
    Private Const ButtonMask As MsgBoxStyle = MsgBoxStyle.AbortRetryIgnore Or
                                              MsgBoxStyle.OkOnly Or
                                              MsgBoxStyle.OkCancel Or
                                              MsgBoxStyle.RetryCancel Or
                                              MsgBoxStyle.YesNo Or
                                              MsgBoxStyle.YesNoCancel
    ''' <summary>
    ''' The mask is 16 Or 32 Or 48 Or 64 = 112, so it keeps only bits 16, 32 and 64. Information Or
    ''' Question gives 96, which matches no Case below, so no icon is shown.
    ''' </summary>
    Private Const IconMask As MsgBoxStyle = MsgBoxStyle.Critical Or
                                            MsgBoxStyle.Exclamation Or
                                            MsgBoxStyle.Information Or
                                            MsgBoxStyle.Question
    ''' <summary>
    ''' DefaultButton1 is 0, so the mask holds only 256 and 512. Passing DefaultButton2 Or
    ''' DefaultButton3 gives 768, which matches no Case and falls to Button1.
    ''' </summary>
    Private Const DefaultButtonMask As MsgBoxStyle = MsgBoxStyle.DefaultButton1 Or
                                                     MsgBoxStyle.DefaultButton2 Or
                                                     MsgBoxStyle.DefaultButton3

    ''' <summary>
    ''' Prompt and title are converted with CStr, so a value that cannot convert to String raises a
    ''' cast exception before any dialog appears.
    ''' </summary>
    Public Function MsgBox(
                 ByVal prompt As Object,
                 Optional ByVal buttons As MsgBoxStyle = MsgBoxStyle.ApplicationModal,
                 Optional ByVal title As Object = Nothing
            ) As MsgBoxResult
        Dim MsgResult As DialogResult
        Dim MsgButtons As MessageBoxButtons = CType(0, MessageBoxButtons)
        Dim MsgIcon As MessageBoxIcon = CType(0, MessageBoxIcon)
        Dim MsgDefaultButton As MessageBoxDefaultButton = CType(0, MessageBoxDefaultButton)
        Dim ButtonStyle As MsgBoxStyle
        Dim IconStyle As MsgBoxStyle
        Dim DefaultButtonStyle As MsgBoxStyle

        ' Masks keep each flag group apart. Example: YesNo Or Question is 4 Or 32 = 36, and 36 And
        ' 7 gives YesNo.
        ButtonStyle = buttons And ButtonMask
        Select Case ButtonStyle
            Case MsgBoxStyle.OkCancel
                MsgButtons = MessageBoxButtons.OKCancel
            Case MsgBoxStyle.AbortRetryIgnore
                MsgButtons = MessageBoxButtons.AbortRetryIgnore
            Case MsgBoxStyle.YesNoCancel
                MsgButtons = MessageBoxButtons.YesNoCancel
            Case MsgBoxStyle.YesNo
                MsgButtons = MessageBoxButtons.YesNo
            Case MsgBoxStyle.RetryCancel
                MsgButtons = MessageBoxButtons.RetryCancel
            ' The button mask is 7. Besides OkOnly (0), the unused values 6 and 7 also land here
            ' and show a single OK button.
            Case Else
                MsgButtons = MessageBoxButtons.OK
        End Select

        ' Exclamation (48) equals Critical Or Question, so passing those two together shows the
        ' warning icon.
        IconStyle = buttons And IconMask
        ' With no icon bit, MsgIcon stays 0, which is MessageBoxIcon.None.
        Select Case IconStyle
            Case MsgBoxStyle.Critical
                MsgIcon = MessageBoxIcon.Error
            Case MsgBoxStyle.Question
                MsgIcon = MessageBoxIcon.Question
            Case MsgBoxStyle.Exclamation
                MsgIcon = MessageBoxIcon.Warning
            Case MsgBoxStyle.Information
                MsgIcon = MessageBoxIcon.Information
        End Select

        DefaultButtonStyle = buttons And DefaultButtonMask
        Select Case DefaultButtonStyle
            Case MsgBoxStyle.DefaultButton2
                MsgDefaultButton = MessageBoxDefaultButton.Button2
            Case MsgBoxStyle.DefaultButton3
                MsgDefaultButton = MessageBoxDefaultButton.Button3
            Case Else
                MsgDefaultButton = MessageBoxDefaultButton.Button1
        End Select

        ' A missing title is filled in here, so the Show call below always gets a title from this
        ' branch or from the caller.
        If title Is Nothing Then
            title = aq.gk(14857)
        Else
            title = CStr(title)
        End If

        ' Show blocks until the user closes the dialog, and the DialogResult tells which button
        ' closed it.
        MsgResult = MessageBox.Show(CStr(prompt),
                                    CStr(title),
                                    MsgButtons,
                                    MsgIcon,
                                    MsgDefaultButton)

        ' Each button a MessageBox can show is mapped explicitly to the MsgBoxResult of the same
        ' name.
        Select Case MsgResult
            Case DialogResult.OK : Return (MsgBoxResult.Ok)
            Case DialogResult.Cancel : Return (MsgBoxResult.Cancel)
            Case DialogResult.Abort : Return (MsgBoxResult.Abort)
            Case DialogResult.Retry : Return (MsgBoxResult.Retry)
            Case DialogResult.Ignore : Return (MsgBoxResult.Ignore)
            Case DialogResult.Yes : Return (MsgBoxResult.Yes)
            Case DialogResult.No : Return (MsgBoxResult.No)
        End Select

        ' Any other DialogResult, such as None, returns 0, which matches no MsgBoxResult member.
        Return 0
    End Function

End Module
