''' <summary>
''' Lets the user view and change the clipboard-commander options as a set of checkboxes. On load,
''' each checkbox takes its state from a matching DAT_ClipComm_ flag. Save writes every checkbox
''' back as a "Y" or "N" value under its own key, using Config_Save with DAT_ConfigCommander, then
''' calls Read_ClipCommander_INI and closes. Cancel closes without writing anything, so the flags
''' and stored settings stay as they were. Adding an option means adding a line to both the load
''' handler and the save handler, and the two must pair the same flag with the same key.
''' </summary>
Public Class Form_ConfigCommander

    ''' <summary>
    ''' Runs once before the form is first shown, and show_myForm is called only after every
    ''' checkbox has been set.
    ''' </summary>
    Private Sub Form_ConfigCommander_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load

        ' The dialog reuses the main form's icon instead of holding its own.
        Me.Icon = Form_Main.Icon
        '-------------------------------------------------
        CK_LSpaces.Checked = DAT_ClipComm_LSpaces
        ' Checkbox states are copied from the DAT_ClipComm_ flags already in memory, and no stored
        ' configuration is read here.
        CK_RSpaces.Checked = DAT_ClipComm_RSpaces
        CK_LCRLF.Checked = DAT_ClipComm_LCRLF
        CK_RCRLF.Checked = DAT_ClipComm_RCRLF
        CK_LTABS.Checked = DAT_ClipComm_LTABS
        CK_RTABS.Checked = DAT_ClipComm_RTABS
        CK_TQM.Checked = DAT_ClipComm_TQuotationMarks
        CK_TApostrophe.Checked = DAT_ClipComm_TApostrophe
        CK_THypen.Checked = DAT_ClipComm_THypen
        '-------------------------------------------------
        CK_IndentTabs.Checked = DAT_ClipComm_IndentTabs
        ' Tab indentation and space indentation are separate checkboxes, and nothing here stops
        ' both from being checked at once.
        CK_IndentSpaces.Checked = DAT_ClipComm_IndentSpaces
        '-------------------------------------------------
        CK_Replace_CRLF_Spaces.Checked = DAT_ClipComm_Replace_CRLF_Spaces
        ' The Replace_Tabs_Spaces box is filled from DAT_ClipComm_Replace_TABS_Spaces, and the
        ' save handler writes it under the key "Replace_TABS_Spaces".
        CK_Replace_Tabs_Spaces.Checked = DAT_ClipComm_Replace_TABS_Spaces
        '-------------------------------------------------
        Call show_myForm(Me, "C", True)

    End Sub

    Private Sub Button_Cancel_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button_Cancel.Click
        ' Closing here skips every Config_Save call, so any checkbox changes are discarded.
        Me.Close()
    End Sub
    '-------------------------------------------------------------------------------------
    Private Sub Button_Save_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button_Save.Click
        ' Each option is written whether or not it changed, as "Y" when checked and "N" otherwise,
        ' so all thirteen keys are rewritten on every save. Both trailing False arguments are the
        ' same in every call.
        If CK_LSpaces.Checked = True Then
            Call Config_Save("LSpaces", "Y", DAT_ConfigCommander, False, False)
        Else
            Call Config_Save("LSpaces", "N", DAT_ConfigCommander, False, False)
        End If
        If CK_RSpaces.Checked = True Then
            Call Config_Save("RSpaces", "Y", DAT_ConfigCommander, False, False)
        Else
            Call Config_Save("RSpaces", "N", DAT_ConfigCommander, False, False)
        End If
        '------------------------------------------------------------------------------
        If CK_LCRLF.Checked = True Then
            Call Config_Save("LCRLF", "Y", DAT_ConfigCommander, False, False)
        Else
            Call Config_Save("LCRLF", "N", DAT_ConfigCommander, False, False)
        End If
        If CK_RCRLF.Checked = True Then
            Call Config_Save("RCRLF", "Y", DAT_ConfigCommander, False, False)
        Else
            Call Config_Save("RCRLF", "N", DAT_ConfigCommander, False, False)
        End If
        '------------------------------------------------------------------------------
        If CK_LTABS.Checked = True Then
            Call Config_Save("LTABS", "Y", DAT_ConfigCommander, False, False)
        Else
            Call Config_Save("LTABS", "N", DAT_ConfigCommander, False, False)
        End If
        '------------------------------------------------------------------------------
        If CK_RTABS.Checked = True Then
            Call Config_Save("RTABS", "Y", DAT_ConfigCommander, False, False)
        Else
            Call Config_Save("RTABS", "N", DAT_ConfigCommander, False, False)
        End If
        '------------------------------------------------------------------------------
        If CK_TQM.Checked = True Then
            Call Config_Save("TQuotationMarks", "Y", DAT_ConfigCommander, False, False)
        Else
            Call Config_Save("TQuotationMarks", "N", DAT_ConfigCommander, False, False)
        End If
        '------------------------------------------------------------------------------
        If CK_TApostrophe.Checked = True Then
            Call Config_Save("TApostrophe", "Y", DAT_ConfigCommander, False, False)
        Else
            Call Config_Save("TApostrophe", "N", DAT_ConfigCommander, False, False)
        End If
        '------------------------------------------------------------------------------
        If CK_THypen.Checked = True Then
            Call Config_Save("THypen", "Y", DAT_ConfigCommander, False, False)
        Else
            Call Config_Save("THypen", "N", DAT_ConfigCommander, False, False)
        End If
        '------------------------------------------------------------------------------
        If CK_IndentTabs.Checked = True Then
            ' The key is "RIndentTabs", not "IndentTabs", and "RIndentSpaces" below has the same R
            ' prefix, so anything reading these settings must use the prefixed names.
            Call Config_Save("RIndentTabs", "Y", DAT_ConfigCommander, False, False)
        Else
            Call Config_Save("RIndentTabs", "N", DAT_ConfigCommander, False, False)
        End If
        '------------------------------------------------------------------------------
        If CK_IndentSpaces.Checked = True Then
            Call Config_Save("RIndentSpaces", "Y", DAT_ConfigCommander, False, False)
        Else
            Call Config_Save("RIndentSpaces", "N", DAT_ConfigCommander, False, False)
        End If
        '------------------------------------------------------------------------------
        If CK_Replace_CRLF_Spaces.Checked = True Then
            Call Config_Save("Replace_CRLF_Spaces", "Y", DAT_ConfigCommander, False, False)
        Else
            Call Config_Save("Replace_CRLF_Spaces", "N", DAT_ConfigCommander, False, False)
        End If
        '------------------------------------------------------------------------------
        If CK_Replace_Tabs_Spaces.Checked = True Then
            Call Config_Save("Replace_TABS_Spaces", "Y", DAT_ConfigCommander, False, False)
        Else
            Call Config_Save("Replace_TABS_Spaces", "N", DAT_ConfigCommander, False, False)
        End If
        '------------------------------------------------------------------------------
        Call Read_ClipCommander_INI()
        ' Read_ClipCommander_INI runs just before this, after the last key has been written, so it
        ' sees all thirteen new values, and the form closes only once that call returns.
        Me.Close()
    End Sub
    '-------------------------------------------------------------------------------------
End Class
