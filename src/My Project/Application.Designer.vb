Namespace My
    Partial Friend Class MyApplication
        Protected Overrides Sub OnCreateMainForm()
            Me.MainForm = Global.Simulador_Oceanografica.frmPrincipal
        End Sub
    End Class
End Namespace
