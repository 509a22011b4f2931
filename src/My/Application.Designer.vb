Namespace My

    Partial Friend Class MyApplication

        Protected Overrides Sub OnCreateMainForm()
            Me.MainForm = Global.Music_File_Sort_Utility.Form1
        End Sub

    End Class

End Namespace
