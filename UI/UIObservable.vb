Imports System.Windows.Forms

''' <summary>
''' 画面を開いた側（メニュー、起動処理）が、画面の終了の通知を受けるためのインターフェース
''' </summary>
Public Interface IUIObserver

    ''' <summary>
    ''' 画面が閉じられたことを受け取る
    ''' </summary>
    Sub Update()

End Interface

''' <summary>
''' メニューから画面を閉じるときに、画面が閉じてよいかを決めるインターフェース
''' </summary>
Public Interface IMenuClosingHandler

    ''' <summary>
    ''' 閉じる前の処理（閉じないときは e.Cancel を True にする）
    ''' </summary>
    Sub DoHandle(ByVal e As FormClosingEventArgs)

End Interface

''' <summary>
''' 画面の終了をオブザーバーに通知するクラス
''' </summary>
Public Class UIObservable

    ''' <summary> 通知先 </summary>
    Private ReadOnly observers As New List(Of IUIObserver)

    ''' <summary>
    ''' 通知先を追加する
    ''' </summary>
    Public Sub AddObserver(ByVal observer As IUIObserver)
        observers.Add(observer)
    End Sub

    ''' <summary>
    ''' 画面が閉じられたことを通知先すべてに知らせる
    ''' </summary>
    Public Sub NotifyMenu()
        For Each observer As IUIObserver In observers
            observer.Update()
        Next
    End Sub

End Class
