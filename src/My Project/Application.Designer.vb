Namespace My

    'メモ: このファイルは自動生成されます。直接変更しないでください。変更するには、
    ' プロジェクト デザイナーを使用してください (プロジェクトのプロパティに移動するか、
    ' ソリューション エクスプローラー内のマイ プロジェクト ノードをダブルクリックします)。
    ' [アプリケーション] タブで変更を行います。
    '
    Partial Friend Class MyApplication

        <Global.System.Diagnostics.DebuggerStepThroughAttribute()> _
        Public Sub New()
            MyBase.New(Global.Microsoft.VisualBasic.ApplicationServices.AuthenticationMode.Windows)
            Me.IsSingleInstance = False
            Me.EnableVisualStyles = True
            Me.ShutDownStyle = Global.Microsoft.VisualBasic.ApplicationServices.ShutdownMode.AfterMainFormCloses
        End Sub

        <Global.System.Diagnostics.DebuggerStepThroughAttribute()> _
        Protected Overrides Sub OnCreateMainForm()
            Me.MainForm = Global.KanshiKyusei_table.Form1
        End Sub
    End Class
End Namespace
