' Takes a print-result file path from the command line and lets the user send that file as a FAX
' through the STARFAX controls. Load cleans and checks the path, checks the STARFAX setup, and
' shows the path. OK registers the typed FAX number and the file with the send control and asks it
' to write a send-order file. The shared field s_strFileName carries the path between handlers,
' and the Closed handler deletes the file only while it is non-empty. DefInstance keeps one shared
' form instance and builds a new one when needed.
Option Strict Off
Option Explicit On
Friend Class Form1
    '
    ' PrtCli - STARFAX 印刷結果ファイル出力後処理用実行ファイル
    '
    ' 本プログラムは、アプリケーションの印刷設定で、印刷先をSTARFAX
    ' プリンタとした場合に、印刷処理による出力ファイルからFAXを送信する
    ' ための画面処理をおこないます。
    '
    ' 実行ファイルを起動する際に、コマンドラインに印刷結果ファイル名
    ' を指定しますので、本プログラムでこの名前をもとに送信命令ファイル
    ' を作成します。
    Private Shared m_vb6FormDefInstance As Form1
    ''' <summary>
    ''' True only while the DefInstance getter builds a form, so the constructor stores that new
    ''' form as the default instance.
    ''' </summary>
    Private Shared m_InitializingDefInstance As Boolean
    Private Const s_cstTITLE As String = "印刷結果のＦＡＸ送信"
    Private s_strFileName As String
    <STAThread()> Public Shared Sub Main()
        System.Windows.Forms.Application.Run(New Form1())
    End Sub
    Public Sub New()
        MyBase.New()
        If m_vb6FormDefInstance Is Nothing Then
            If m_InitializingDefInstance Then
                m_vb6FormDefInstance = Me
            Else
                Try
                    ' When Form1 declares the assembly entry point, the first form built becomes
                    ' the default instance; any exception from this check is swallowed and the
                    ' form is still built.
                    If System.Reflection.Assembly.GetExecutingAssembly().EntryPoint.DeclaringType Is Me.GetType() Then
                        m_vb6FormDefInstance = Me
                    End If
                Catch
                End Try
            End If
        End If
        InitializeComponent()
    End Sub
    Public Shared Property DefInstance() As Form1
        Get
            ' A form that has been closed and disposed is replaced, so callers never get a
            ' disposed instance back.
            If m_vb6FormDefInstance Is Nothing OrElse m_vb6FormDefInstance.IsDisposed Then
                m_InitializingDefInstance = True
                m_vb6FormDefInstance = New Form1()
                m_InitializingDefInstance = False
            End If
            DefInstance = m_vb6FormDefInstance
        End Get
        Set(ByVal Value As Form1)
            m_vb6FormDefInstance = Value
        End Set
    End Property
    Private Sub Form1_Load(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles MyBase.Load
        Dim strCommandLine As String
        Dim intLen As Short
        s_strFileName = ""
        ' Command() returns all arguments as one string, without the executable name, so a path
        ' containing spaces arrives whole.
        strCommandLine = Command()
        '
        ' コマンドライン引数から印刷結果ファイル名を取得
        '
        If strCommandLine = "" Then
            MsgBox("コマンドラインに印刷結果ファイルが指定されていません。", MsgBoxStyle.Critical, s_cstTITLE)
            Close()
            End
        End If
        '
        ' コマンドライン引数の前後の余分なスペースを省く処理
        '
        Dim strTempCommand As String = strCommandLine
        ' Leading spaces are removed one at a time, then trailing ones in the next loop, e.g. `
        ' "C:\a b.prn" ` becomes `"C:\a b.prn"`.
        Do While True
            intLen = Len(strTempCommand)
            If intLen = 0 Then Exit Do
            If Microsoft.VisualBasic.Left(strTempCommand, 1) = " " Then
                strTempCommand = Microsoft.VisualBasic.Right(strTempCommand, intLen - 1)
            Else : Exit Do
            End If
        Loop
        Do While True
            intLen = Len(strTempCommand)
            If intLen = 0 Then Exit Do
            If Microsoft.VisualBasic.Right(strTempCommand, 1) = " " Then
                strTempCommand = Microsoft.VisualBasic.Left(strTempCommand, intLen - 1)
            Else : Exit Do
            End If
        Loop
        '
        ' 引数の最初と終わりの"を取り除く
        '
        intLen = Len(strTempCommand)
        ' A trailing quote is removed only after a leading quote was removed: `"C:\a b.prn"`
        ' becomes C:\a b.prn, but C:\a b.prn" keeps its quote.
        If Microsoft.VisualBasic.Left(strTempCommand, 1) = """" Then
            strTempCommand = Microsoft.VisualBasic.Right(strTempCommand, intLen - 1)
            intLen = Len(strTempCommand)
            If Microsoft.VisualBasic.Right(strTempCommand, 1) = """" Then
                strTempCommand = Microsoft.VisualBasic.Left(strTempCommand, intLen - 1)
            End If
        End If
        s_strFileName = strTempCommand

        '
        ' 印刷結果ファイルの存在チェック
        '
        If Dir(s_strFileName) = "" Then
            MsgBox("コマンドラインに指定された印刷結果ファイルが存在しません。", MsgBoxStyle.Critical, s_cstTITLE)
            ' Cleared so the Closed handler does not try to delete a file that was not found.
            s_strFileName = ""
            Close()
            End
            MsgBox("無")
        End If
        '
        ' SFCSEnvコントロールによるSTARFAX環境のチェック
        '
        If (SFCSEnv1.CheckInstall() <> 0) Then
            ' The checks run in order: installation, then send-order folder, then service status;
            ' the first two end the program, the last only warns.
            MsgBox("STARFAX がインストールされていない、" & vbCrLf & "もしくは STARFAX 環境設定プログラム でフォルダ環境が設定されていません。", MsgBoxStyle.Critical, s_cstTITLE)
            Close()
            End
        End If
        If (SFCSEnv1.CheckSubFolder(0) <> 0) Then
            MsgBox("送信命令フォルダが存在しません。" & vbCrLf & "STARFAX を１度起動することにより、" & vbCrLf & "送信命令フォルダが作成されます。", MsgBoxStyle.Critical, s_cstTITLE)
            Close()
            End
        End If
        ' A zero status means STARFAX is not running; the form still opens because a send-order
        ' file can be written anyway.
        If (SFCSEnv1.CheckServiceStatus() = 0) Then
            MsgBox("STARFAX が動作していないので、" & vbCrLf & "送信命令ファイルを作成しても、実際に送信動作は行われません。", MsgBoxStyle.Exclamation, s_cstTITLE)
        End If

        ' The cleaned path is only shown here; OK and the viewer read s_strFileName, not this text
        ' box.
        TextFILE.Text = s_strFileName
    End Sub
    Private Sub Form1_Closed(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles MyBase.Closed
        '
        ' 終了：一時保存ファイルを削除
        '
        If s_strFileName <> "" Then
            ' Deletes the print-result file; clearing the field stops a second call from trying to
            ' delete it again.
            Kill(s_strFileName)
            s_strFileName = ""
        End If
    End Sub
    Private Sub CommandCancel_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles CommandCancel.Click
        ' The handler is called directly so the file is deleted before End stops the program.
        Form1_Closed(Me, New System.EventArgs())
        End
    End Sub
    Private Sub CommandOK_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles CommandOK.Click
        Dim retc As Integer
        '
        ' 送信相手情報に指定されたFAX番号を登録する場合
        '
        If TextFAX.Text = "" Then
            MsgBox("FAX番号を指定してください", MsgBoxStyle.Exclamation, s_cstTITLE)
            Exit Sub
        End If
        '
        '　オートコントロールによる送信要求を行います。
        '
        SFCSSendFax1.ResetSendInfo()
        ' Registers one recipient with only the FAX number; every other field is empty or zero,
        ' and any non-zero return is reported as a memory error.
        retc = SFCSSendFax1.AddSendInfo(TextFAX.Text, "", "", "", "", "", "", "", "", "", "", "", 0, 0, 0)
        If retc <> 0 Then
            MsgBox("メモリエラーが発生しました", MsgBoxStyle.Critical, s_cstTITLE)
            Exit Sub
        End If
        ' Clears any document left by an earlier failed click, as ResetSendInfo does the recipients.
        SFCSSendFax1.ResetDocInfo()
        retc = SFCSSendFax1.AddDocInfo(s_strFileName)
        If retc <> 0 Then
            MsgBox("メモリエラーが発生しました", MsgBoxStyle.Critical, s_cstTITLE)
            Exit Sub
        End If
        SFCSSendFax1.SetDocInfoParam(1)
        ' Only return codes 1 to 5 and 100 to 105 get a message; any other non-zero code ends the
        ' program silently.
        retc = SFCSSendFax1.MakeSendMission("", "", "", "")
        If retc = 0 Then
            MsgBox("送信命令ファイルを作成しました。", MsgBoxStyle.OKOnly, s_cstTITLE)
        Else
            If retc = 1 Then MsgBox("送信命令フォルダが存在しません", MsgBoxStyle.Exclamation, s_cstTITLE)
            If retc = 2 Then MsgBox("送信命令フォルダの取得に失敗しました", MsgBoxStyle.Exclamation, s_cstTITLE)
            If retc = 3 Then MsgBox("一時フォルダの取得に失敗しました", MsgBoxStyle.Exclamation, s_cstTITLE)
            If retc = 4 Then MsgBox("一時ファイルの取得に失敗しました", MsgBoxStyle.Exclamation, s_cstTITLE)
            If retc = 5 Then MsgBox("送信命令ファイル名の作成に失敗しました", MsgBoxStyle.Exclamation, s_cstTITLE)

            If retc = 100 Then MsgBox("パラメータエラー: 送信命令ファイル作成情報が指定されていません。", MsgBoxStyle.Exclamation, s_cstTITLE)
            If retc = 101 Then MsgBox("パラメータエラー: 相手先数の指定が 0 です。", MsgBoxStyle.Exclamation, s_cstTITLE)
            If retc = 102 Then MsgBox("パラメータエラー: 相手先情報が指定されていません。", MsgBoxStyle.Exclamation, s_cstTITLE)
            If retc = 103 Then MsgBox("パラメータエラー: FAX番号が指定されていません。", MsgBoxStyle.Exclamation, s_cstTITLE)
            If retc = 104 Then MsgBox("パラメータエラー: 送信原稿ファイル、送付状ファイルが、ともに指定されていません。", MsgBoxStyle.Exclamation, s_cstTITLE)
            If retc = 105 Then MsgBox("パラメータエラー: 送信原稿ファイル名が指定されていません。", MsgBoxStyle.Exclamation, s_cstTITLE)
        End If
        ' Cleared on success and on failure alike, so the Closed handler leaves the file in place
        ' once OK has been pressed.
        s_strFileName = ""
        End
    End Sub
    Private Sub CommandVIEW_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles CommandVIEW.Click
        ' A buffer of 161 NUL characters is passed for GetSfcsFolder to fill; the viewer starts
        ' only when that call returns 0.
        Dim folder As String = New String(Chr(0), 160 + 1)
        If SFCSEnv1.GetSfcsFolder(folder) = 0 Then
            ' The viewer path and the file name are quoted so spaces in them survive.
            Shell("""" & folder & "\SfCsVw.exe"" /Tビューア """ & s_strFileName & """", AppWinStyle.NormalFocus)
        End If
    End Sub
End Class
