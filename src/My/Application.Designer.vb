Option Strict On
Option Explicit On

Namespace My

    Partial Friend Class MyApplication

        <Global.System.Diagnostics.DebuggerStepThroughAttribute()> _
        Public Sub New()
            MyBase.New(Global.Microsoft.VisualBasic.ApplicationServices.AuthenticationMode.Windows)
            Me.IsSingleInstance = False
            Me.EnableVisualStyles = True
            Me.SaveMySettingsOnExit = True
            Me.ShutDownStyle = Global.Microsoft.VisualBasic.ApplicationServices.ShutdownMode.AfterMainFormCloses
        End Sub

        ' Form1 by default; a first argument Form2 or GEBHARDT opens that form instead.
        <Global.System.Diagnostics.DebuggerStepThroughAttribute()> _
        Protected Overrides Sub OnCreateMainForm()
            Dim formName As String = If(Me.CommandLineArgs.Count > 0, Me.CommandLineArgs(0), "")
            If String.Equals(formName, "Form2", StringComparison.OrdinalIgnoreCase) Then
                Me.MainForm = Global.WindowsApplication1.Form2
            ElseIf String.Equals(formName, "GEBHARDT", StringComparison.OrdinalIgnoreCase) Then
                Me.MainForm = Global.WindowsApplication1.GEBHARDT
            Else
                Me.MainForm = Global.WindowsApplication1.Form1
            End If
        End Sub
    End Class

End Namespace
