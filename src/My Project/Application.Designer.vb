Namespace My

    Partial Friend Class MyApplication

        Protected Overrides Sub OnCreateMainForm()
            Me.MainForm = Global.MW_ConfigTool.frm_Main
        End Sub
    End Class
End Namespace
