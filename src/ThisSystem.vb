''' <summary>
''' Reports an error by showing one fixed critical message box.
''' </summary>
Public Class ThisSystem

    Public Shared Sub ErrorCenter(ByVal Ex As Exception)
        Dim strMessage As String = "エラーが発生したため処理を中断しました。"
        MsgBox(strMessage, MsgBoxStyle.Critical)
    End Sub

End Class
