Imports System.Windows.Forms

''' <summary>
''' 一覧表示付きのコンボボックス（画面で宣言だけされ、作成されない）
''' </summary>
Public Class CustomCmbBoxListView
    Inherits ComboBox

End Class
