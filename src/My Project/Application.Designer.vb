Option Strict On
Option Explicit On

Namespace My

    'The start: the application framework of MyType WindowsForms opens Hauptmaske as the main window.
    Partial Friend Class MyApplication

        Protected Overrides Sub OnCreateMainForm()
            Me.MainForm = Global.OBRORIO.Update.Hauptmaske
        End Sub
    End Class
End Namespace
