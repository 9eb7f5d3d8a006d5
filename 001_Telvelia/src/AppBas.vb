''' <summary>
''' The program's own globals, which the shared files read through AppBas (compare Urouro's).
''' </summary>
Module AppBas

    Public gmアプリ固有クラス As ClsTelveLia = Nothing
    Public gooClsCardShow As ClsCardShow = Nothing

    ''' <summary>When set, a newly chosen card picture starts (or redraws) the game at once.</summary>
    Public appすぐにゲームを開始 As Boolean = False

    ''' <summary>This program draws its own スイスイ cards, so the picture dialog offers no card-type menu.</summary>
    Public Const gm使用するmn8スイスイ用カード型を設定 As Boolean = False

    Public Const appアプリタイトル As String = "かなカナ"
    Public Const gcHelpFileFONTcss As String = "HelpHTML\" & "■ユーザーお好み書体設定■.css"
    Public Const gcHelpFile As String = "HelpHTML\" & "TelveliaHelp.html"

End Module
