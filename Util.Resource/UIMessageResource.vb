' Loads a message definition XML file into one shared instance and turns each entry, keyed by its
' code attribute, into a UIMessage holding the MessageBox title, text, buttons, default button and
' icon. The shared instance is built when the class is first used. Its constructor reads the file
' from the resources directory and then fills three tables that map names to enum values. Each
' lookup finds the node for a code, reads the text of its child elements, and replaces {NewLine}
' markers and, where given, {0}, {1}… placeholders. A code with no node is logged and raised as
' ResourceNotFoundException.
Imports System.Windows.Forms
Imports System.Xml

Imports Util.Logger
Imports Util.Info

''' <summary>
''' UIメッセージ定義を表すクラス
''' </summary>
Public Class UIMessage

#Region " メンバ変数 "

    ''' <summary> タイトル </summary>
    Private title As String

    ''' <summary> メッセージ </summary>
    Private message As String

    ''' <summary> ボタン種別 </summary>
    Private buttons As MessageBoxButtons

    ''' <summary> アイコン </summary>
    Private icon As MessageBoxIcon

    ''' <summary> デフォルトボタン </summary>
    Private defaultButton As MessageBoxDefaultButton

#End Region

#Region " コンストラクタ "

    ''' <summary>
    ''' インスタンスを生成する
    ''' </summary>
    Public Sub New( _
        ByVal title As String, _
        ByVal message As String, _
        ByVal buttons As MessageBoxButtons, _
        ByVal defaultButton As MessageBoxDefaultButton, _
        ByVal icon As MessageBoxIcon)
        ' The parameters take defaultButton before icon, unlike the field order, and every caller
        ' in this file passes them in that order.
        Me.title = title
        Me.message = message
        Me.buttons = buttons
        Me.icon = icon
        Me.defaultButton = defaultButton
    End Sub

#End Region

#Region " メソッド "

    ''' <summary>
    ''' タイトルを取得する
    ''' </summary>
    ''' <returns>タイトル</returns>
    Public Function GetTitle() As String
        Return title
    End Function

    ''' <summary>
    ''' メッセージを取得する
    ''' </summary>
    ''' <returns>メッセージ</returns>
    Public Function GetMessage() As String
        Return message
    End Function

    ''' <summary>
    ''' ボタン種別を取得する
    ''' </summary>
    ''' <returns>ボタン種別</returns>
    Public Function GetButtons() As MessageBoxButtons
        Return buttons
    End Function

    ''' <summary>
    ''' アイコンを取得する
    ''' </summary>
    ''' <returns>アイコン</returns>
    Public Function GetIcon() As MessageBoxIcon
        Return icon
    End Function

    ''' <summary>
    ''' デフォルトボタンを取得する
    ''' </summary>
    ''' <returns>デフォルトボタン</returns>
    Public Function GetDefaultButton() As MessageBoxDefaultButton
        Return defaultButton
    End Function

#End Region

End Class

''' <summary>
''' UIメッセージリソースを表すクラス
''' </summary>
Public Class UIMessageResource

#Region " メンバ変数 "

    ''' <summary> 唯一のインスタンス </summary>
    Private Shared resource As New UIMessageResource()

    ''' <summary> ボタン種別のマップ </summary>
    Private buttonMap As New Hashtable()

    ''' <summary> アイコンのマップ </summary>
    Private iconMap As New Hashtable()

    ''' <summary> デフォルトボタンのマップ </summary>
    Private defaultButtonMap As New Hashtable()

    ''' <summary> メッセージ定義ファイル </summary>
    Private Const FileName As String = "UIMessages.xml"

    ''' <summary> XMLドキュメントのルートノード </summary>
    Private root As XmlNode

#End Region

#Region " コンストラクタ "

    ''' <summary>
    ''' インスタンスを生成する ※シングルトン
    ''' </summary>
    ''' <remarks>メッセージ定義ファイルを読み込む</remarks>
    Private Sub New()
        ' Because the shared field initializer calls this constructor, a failure to load the file
        ' appears when the class is first accessed, wrapped in a TypeInitializationException, and
        ' the class stays unusable afterwards.
        Try
            LoadXmlFile()

            ' Hashtable.Add throws on a duplicate key, so the tables must be filled exactly once,
            ' which the private constructor and single shared instance ensure.
            SetDefaultData()
        Catch ex As Exception
            Throw ex
        End Try

    End Sub

#End Region

#Region " メソッド "

    ''' <summary>
    ''' 唯一のインスタンスを取得する
    ''' </summary>
    ''' <returns>唯一のインスタンス</returns>
    Public Shared Function GetInstance() As UIMessageResource
        ' Every caller receives the same object, so the parsed document and the name tables are
        ' shared across the application.
        Return resource
    End Function

    ''' <summary>
    ''' UIメッセージを取得する
    ''' </summary>
    ''' <param name="code">メッセージコード</param>
    ''' <returns>UIメッセージクラス</returns>
    ''' <exception cref="ResourceNotFoundException">該当するメッセージコードのXMLノードが存在しない場合</exception>
    Public Function GetUIMessage(ByVal code As String) As UIMessage

        ' The returned text is prefixed with the code on its own line. For example, code "E001"
        ' with value "Failed{NewLine}Retry" gives "[E001]", newline, "Failed", newline, "Retry".
        Dim targetNode As XmlNode = GetTargetNode(code)
        If targetNode Is Nothing Then
            Dim exc As New ResourceNotFoundException("該当するリソースは見つかりません。[code=" & code & "]", code)
            LogUtil.WriteLog(exc, "[コード：" & code & "]")
            Throw exc
        End If
        ' アイコン，デフォルトボタン，ボタン種別まで、まとめて定義
        ' フォーマットチェックなしで行う
        Dim title As String = targetNode("title").InnerText
        Dim message As String = "[" & code & "]{NewLine}" & targetNode("value").InnerText
        ' The indexer returns the first child element with that name or Nothing, so an entry
        ' missing title, value, buttons, default or icon causes a NullReferenceException on
        ' InnerText.
        Dim buttons As String = targetNode("buttons").InnerText
        Dim defaultButton As String = targetNode("default").InnerText
        Dim icon As String = targetNode("icon").InnerText

        ' メッセージの"{NewLine}"を改行コードに置換する
        message = message.Replace("{NewLine}", System.Environment.NewLine)
        ' Names are matched case-sensitively. An unknown name returns Nothing from the Hashtable,
        ' which converts to the enum's zero value (OK, Button1, None) rather than raising an
        ' error.
        Return New UIMessage( _
        title, _
        message, _
        buttonMap(buttons), _
        defaultButtonMap(defaultButton), _
        iconMap(icon))

    End Function

    ''' <summary>
    ''' UIメッセージを取得する(新規追加)
    ''' </summary>
    ''' <param name="code">メッセージコード</param>
    ''' <returns>UIメッセージクラス</returns>
    ''' <exception cref="ResourceNotFoundException">該当するメッセージコードのXMLノードが存在しない場合</exception>
    Public Function GetUIMessage2(ByVal code As String) As UIMessage

        ' Same as GetUIMessage(code) except the text carries no "[code]" prefix line.
        Dim targetNode As XmlNode = GetTargetNode(code)
        If targetNode Is Nothing Then
            Dim exc As New ResourceNotFoundException("該当するリソースは見つかりません。[code=" & code & "]", code)
            LogUtil.WriteLog(exc, "[コード：" & code & "]")
            Throw exc
        End If
        ' アイコン，デフォルトボタン，ボタン種別まで、まとめて定義
        ' フォーマットチェックなしで行う
        Dim title As String = targetNode("title").InnerText
        ' Only the value text is used here, so a value of "A{NewLine}B" becomes "A", newline, "B"
        ' with nothing added before it.
        Dim message As String = targetNode("value").InnerText
        Dim buttons As String = targetNode("buttons").InnerText
        Dim defaultButton As String = targetNode("default").InnerText
        Dim icon As String = targetNode("icon").InnerText

        ' メッセージの"{NewLine}"を改行コードに置換する
        message = message.Replace("{NewLine}", System.Environment.NewLine)
        Return New UIMessage( _
        title, _
        message, _
        buttonMap(buttons), _
        defaultButtonMap(defaultButton), _
        iconMap(icon))

    End Function

    ''' <summary>
    ''' UIメッセージを取得する
    ''' </summary>
    ''' <param name="code">メッセージコード</param>
    ''' <param name="params">メッセージパラメータ</param>
    ''' <returns>UIメッセージクラス</returns>
    ''' <exception cref="ResourceNotFoundException">該当するメッセージコードのXMLノードが存在しない場合</exception>
    Public Function GetUIMessage( _
    ByVal code As String, _
    ByVal params As String()) As UIMessage

        Dim targetNode As XmlNode = GetTargetNode(code)
        If targetNode Is Nothing Then
            Dim exc As New ResourceNotFoundException("該当するリソースは見つかりません。[code=" & code & "]", code)
            LogUtil.WriteLog(exc, "[コード：" & code & "]")
            Throw exc
        End If
        ' アイコン，デフォルトボタン，ボタン種別まで、まとめて定義
        ' フォーマットチェックなしで行う
        Dim title As String = targetNode("title").InnerText
        Dim message As String = "[" & code & "]{NewLine}" & targetNode("value").InnerText
        Dim buttons As String = targetNode("buttons").InnerText
        Dim defaultButton As String = targetNode("default").InnerText
        Dim icon As String = targetNode("icon").InnerText

        ' メッセージの"{NewLine}"を改行コードに置換する
        message = message.Replace("{NewLine}", System.Environment.NewLine)

        ' メッセージにパラメータが与えられた場合
        If Not params Is Nothing Then
            ' Substitution runs after the {NewLine} replacement, so a parameter that contains
            ' "{NewLine}" stays literal in the result.
            Dim index As Integer
            ' Placeholders are replaced in index order, every occurrence each time. With params
            ' {"x{1}", "y"}, "{0}" becomes "x{1}", and that "{1}" is then replaced by "y". An
            ' empty array leaves the text unchanged.
            For index = 0 To params.Length - 1
                message = message.Replace("{" & index & "}", params(index))
            Next
        End If

        Return New UIMessage( _
        title, _
        message, _
        buttonMap(buttons), _
        defaultButtonMap(defaultButton), _
        iconMap(icon))

    End Function

    ''' <summary>
    ''' メッセージ定義XMLファイルをロードする
    ''' </summary>
    Private Sub LoadXmlFile()

        Dim doc As New XmlDocument()
        ' With this setting, whitespace-only nodes between elements are dropped, but spaces inside
        ' an element's text still appear in InnerText.
        doc.PreserveWhitespace = False

        ' The file name is appended directly, so the resources directory string must already end
        ' with a path separator.
        doc.Load(ApplicationInfo.GetInstance() _
        .GetResourcesDirectory() & FileName)

        ' Only the root element is kept, and every later lookup queries from it.
        root = doc.DocumentElement

    End Sub

    ''' <summary>
    ''' デフォルトのマップを設定する
    ''' </summary>
    Private Sub SetDefaultData()

        'ボタン種別のマップを設定する
        buttonMap.Add("OK", MessageBoxButtons.OK)
        ' The keys must match the buttons, icon and default text in the XML exactly, including
        ' case, or the lookup falls back to the zero value.
        buttonMap.Add("OKCancel", MessageBoxButtons.OKCancel)
        buttonMap.Add("YesNo", MessageBoxButtons.YesNo)
        buttonMap.Add("YesNoCancel", MessageBoxButtons.YesNoCancel)
        buttonMap.Add("RetryCancel", MessageBoxButtons.RetryCancel)
        buttonMap.Add("AbortRetryIgnore", MessageBoxButtons.AbortRetryIgnore)

        'アイコンのマップを設定する
        iconMap.Add("Error", MessageBoxIcon.Error)
        iconMap.Add("Warning", MessageBoxIcon.Warning)
        iconMap.Add("Exclamation", MessageBoxIcon.Exclamation)
        iconMap.Add("Question", MessageBoxIcon.Question)
        iconMap.Add("Information", MessageBoxIcon.Information)

        'デフォルトボタンのマップを設定する
        defaultButtonMap.Add("Button1", MessageBoxDefaultButton.Button1)
        defaultButtonMap.Add("Button2", MessageBoxDefaultButton.Button2)
        defaultButtonMap.Add("Button3", MessageBoxDefaultButton.Button3)

    End Sub

    ''' <summary>
    ''' XMLに該当するcodeのメッセージノードを取得する
    ''' </summary>
    ''' <param name="code">メッセージコード</param>
    ''' <returns>メッセージノード</returns>
    Private Function GetTargetNode(ByVal code As String) As XmlNode

        ' "//message" searches the whole document for message elements. When several share a code,
        ' SelectSingleNode returns the first in document order. For example, code "E001" builds
        ' //message[@code='E001'].
        Dim path As String = "//message" & "[@code='" & code & _
        "'" & "]"
        ' Returns Nothing when no element matches, which each public method turns into
        ' ResourceNotFoundException.
        Return root.SelectSingleNode(path)

    End Function

    ''' <summary>
    ''' メッセージ文字列のみを取得する
    ''' </summary>
    ''' <param name="code">メッセージコード</param>
    ''' <param name="params">メッセージパラメータ</param>
    ''' <returns>メッセージ文字列</returns>
    ''' <exception cref="ResourceNotFoundException">該当するメッセージコードのXMLノードが存在しない場合</exception>
    Public Function GetUIMessageOnly( _
    ByVal code As String, ByVal params As String()) As String
        ' Only the value element is read, so entries without title, buttons, default or icon
        ' elements still work here.
        Dim targetNode As XmlNode = GetTargetNode(code)
        If targetNode Is Nothing Then
            Dim exc As New ResourceNotFoundException("該当するリソースは見つかりません。[code=" & code & "]", code)
            LogUtil.WriteLog(exc, "[コード：" & code & "]")
            Throw exc
        End If
        ' Carries the same "[code]" prefix line as GetUIMessage and applies the same {NewLine} and
        ' placeholder steps, but returns only the string.
        Dim message As String = "[" & code & "]{NewLine}" & targetNode("value").InnerText
        ' メッセージの"{NewLine}"を改行コードに置換する
        message = message.Replace("{NewLine}", System.Environment.NewLine)
        ' メッセージにパラメータが与えられた場合
        If Not params Is Nothing Then
            Dim index As Integer
            For index = 0 To params.Length - 1
                message = message.Replace("{" & index & "}", params(index))
            Next
        End If
        ' With params Nothing, the result is the prefixed text with its line breaks expanded and
        ' any {n} placeholders left as they are.
        Return message

    End Function
#End Region

End Class
