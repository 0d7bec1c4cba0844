' Stand-in for the maker's message-box library BrarovexSoftwareCore, which no registry serves.
' It holds only the members that BrowserKiller calls, each showing a plain MessageBox.

''' <summary>
''' メッセージボックス表示（代替）
''' </summary>
Public Class SYTATIAMsg

    ''' <summary>
    ''' 情報メッセージを表示する
    ''' </summary>
    ''' <param name="strMessage">メッセージ</param>
    ''' <param name="enmButtons">ボタン</param>
    ''' <returns>押されたボタン</returns>
    Public Shared Function Info(ByVal strMessage As String, ByVal enmButtons As MessageBoxButtons) As DialogResult
        Return MessageBox.Show(strMessage, Application.ProductName, enmButtons, MessageBoxIcon.Information)
    End Function

    ''' <summary>
    ''' 確認メッセージを表示する
    ''' </summary>
    ''' <param name="strMessage">メッセージ</param>
    ''' <param name="enmButtons">ボタン</param>
    ''' <returns>押されたボタン</returns>
    Public Shared Function Question(ByVal strMessage As String, ByVal enmButtons As MessageBoxButtons) As DialogResult
        Return MessageBox.Show(strMessage, Application.ProductName, enmButtons, MessageBoxIcon.Question)
    End Function

    ''' <summary>
    ''' エラーメッセージを例外の内容と共に表示する
    ''' </summary>
    ''' <param name="strMessage">メッセージ</param>
    ''' <param name="exError">発生した例外</param>
    ''' <param name="enmButtons">ボタン</param>
    ''' <returns>押されたボタン</returns>
    Public Shared Function Err(ByVal strMessage As String, ByVal exError As Exception, ByVal enmButtons As MessageBoxButtons) As DialogResult
        Return MessageBox.Show(strMessage & vbCrLf & exError.Message, Application.ProductName, enmButtons, MessageBoxIcon.Error)
    End Function

End Class
