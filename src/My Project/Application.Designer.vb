Namespace My
    Partial Friend Class MyApplication
        Protected Overrides Sub OnCreateMainForm()
            Me.MainForm = Global.Export_To_Excel.ExportarParaExcel
        End Sub
    End Class
End Namespace
