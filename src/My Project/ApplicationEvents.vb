Namespace My
    ' 次のイベントは MyApplication に対して利用できます:
    ' Startup: アプリケーションの起動時、スタートアップ フォームの作成前に発生します。
    Partial Friend Class MyApplication
        Private Sub MyApplication_Startup(sender As Object, e As ApplicationServices.StartupEventArgs) Handles Me.Startup
            ' Runs before the startup form is made, so the Magick native is opened before any
            ' image work.
            MagickNative.Load()
        End Sub
    End Class
End Namespace
