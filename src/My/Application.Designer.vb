Option Strict On
Option Explicit On

Namespace My

    ' Início do programa: a aplicação abre a tela form1 e termina quando ela é fechada.
    Partial Friend Class MyApplication

        <Global.System.Diagnostics.DebuggerStepThroughAttribute()> _
        Protected Overrides Sub OnCreateMainForm()
            Me.MainForm = Global.Acessando_SQLite.form1
        End Sub
    End Class
End Namespace
