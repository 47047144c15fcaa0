Namespace My

    Partial Friend Class MyApplication

        ' The program starts with the main form, which loads everything else
        Protected Overrides Sub OnCreateMainForm()
            Me.MainForm = Global.Free_Clipboard_Manager.Form_Main
        End Sub

    End Class

End Namespace
