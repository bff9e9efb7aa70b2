''' <summary>
''' プログラムエントリーポイントのクラス
''' </summary>
Public Class Program

    ''' <summary>
    ''' アプリケーションのメイン エントリ ポイント
    ''' </summary>
    <STAThread()>
    Public Shared Sub Main()
        '二重起動（多重起動）を禁止する
        'Mutex名を決める
        Dim mutexName As String = "EizenProgramV4"
        'Mutexオブジェクトを作成する
        Dim mutex As New Threading.Mutex(False, mutexName)

        ' Records whether this process owns the mutex. ReleaseMutex is only valid for the owner.
        Dim hasHandle As Boolean = False
        Try
            Try
                ' ミューテックスの所有権を要求する
                hasHandle = mutex.WaitOne(0, False)
                '.NET Framework 2.0以降の場合
            Catch ex As Threading.AbandonedMutexException
                ' An abandoned mutex means the previous owner exited without releasing it.
                ' Ownership still passes to this process, so startup continues.
                '別のアプリケーションがミューテックスを解放しないで終了した時
                hasHandle = True
            End Try
            'ミューテックスを得られたか調べる
            If Not hasHandle Then
                '得られなかった場合は、すでに起動していると判断する
                MessageBox.Show("電子成果品作成支援・検査システムは既に起動しています。")
                ' Exiting here still runs Finally, which closes the handle without releasing it.
                Exit Sub
            End If

            'XPスタイルを使用する
            Application.EnableVisualStyles()
            'ラベルやチェックボックスのデフォルトのfalseを描画する
            Application.SetCompatibleTextRenderingDefault(False)

            ' Run blocks until the main form closes, so the mutex is held for the application's
            ' whole lifetime.
            Application.Run(New frmStart())
        Finally
            'ミューテックスを解放する
            If hasHandle Then
                mutex.ReleaseMutex()
            End If
            ' Always runs, whether or not ownership was obtained.
            mutex.Close()
        End Try

    End Sub

End Class
