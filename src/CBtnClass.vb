''' <summary>
''' Binds a button to a code string and an action string, and routes its clicks to
''' DBigCalculator.CmdBtn_Control. Because m_CmdBtn is WithEvents, assigning m_Cmd hooks the click
''' handler to that button.
''' </summary>
Public Class CBtnClass

    'ボタンのクリックイベント時に発生するイベントをサポートするように
    'WithEventsを使いインスタンスを宣言する
    Private WithEvents m_CmdBtn As System.Windows.Forms.Button
    Dim m_strChar As String
    Dim m_strAct As String

    'クラス側に追加したコマンドボタンのプロパティ
    'コマンドボタンの新規追加
    Public Property m_Cmd() As System.Windows.Forms.Button
        Get
            Return m_CmdBtn
        End Get
        Set(ByVal Value As System.Windows.Forms.Button)
            m_CmdBtn = Value
        End Set
    End Property
    '文字プロパティ
    Public Property m_Cha() As String
        Get
            Return m_strChar
        End Get
        Set(ByVal Value As String)
            m_strChar = Value
        End Set
    End Property
    '関数/文字動作プロパティ
    Public Property m_Act() As String
        Get
            Return m_strAct
        End Get
        Set(ByVal Value As String)
            m_strAct = Value
        End Set
    End Property

    'メソッド

    'クリックイベントの追加
    Public Sub m_CmdBtn_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) _
     Handles m_CmdBtn.Click
        ' Only the first two characters pick the route, and Mid from position 3 passes on the
        ' rest, so "BS7" sends "7". Codes with any other prefix do nothing when clicked.
        If Left(m_strChar, 2) = "BS" Then
            Call DBigCalculator.CmdBtn_Control(Mid(m_strChar, 3), m_strAct)
        ElseIf Left(m_strChar, 2) = "BF" Then
            DBigCalculator.FuncF.Close()                      '特殊関数入力画面を閉じる
            Call DBigCalculator.CmdBtn_Control(Mid(m_strChar, 3), m_strAct)
        End If
    End Sub
End Class
