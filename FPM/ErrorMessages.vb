' Turns integer error codes into Japanese messages for display, using two separate code tables:
' one for FPM errors and one for pattern errors. Each function is a stateless lookup, and any code
' not listed falls through to a generic message that embeds the number.
Namespace FPM
Module ErrorMessages
#Region "FPM用 Module宣言"

    ''' <summary>
    ''' The result is assigned to the function name. For example, 1234 is not listed, so it returns
    ''' "エラー発生(Code:1234)".
    ''' </summary>
    Function GetFPMErrMesg(ByVal iErr As Integer) As String
        '戻り値:エラーメッセージ
        Select Case iErr
            ' Gives the same text the Case Else branch would build for 0.
            Case 0
                GetFPMErrMesg = "エラー発生(Code:0)"
            Case 5005   'パラメータが違います。
                GetFPMErrMesg = "パラメータが違います。"
            Case 5006   '引数の型が違います。
                GetFPMErrMesg = "引数の型が違います。"
            Case 5034
                GetFPMErrMesg = "計測画像のBPPが8ではありません。"
            Case Else
                GetFPMErrMesg = "エラー発生(Code:" & iErr & ")"
        End Select

    End Function
    'Pattern------------------------------------------------
    Function GetPatternErrMesg(ByVal iErr As Integer) As String
        '戻り値:エラーメッセージ
        Select Case iErr
            Case 0
                GetPatternErrMesg = "エラー発生(Code:0)"
            Case 9502
                GetPatternErrMesg = "サポートされていないイメージタイプです。"
            Case 9505   'パラメータが違います。
                GetPatternErrMesg = "パラメータが違います。"
            Case 9506   '引数の型が違います。
                GetPatternErrMesg = "引数の型が違います。"
            Case 9510
                GetPatternErrMesg = "メモリの確保に失敗しました。"
            Case 9531
                GetPatternErrMesg = "パスの指定が間違っています。"
            Case 9533
                GetPatternErrMesg = "パターンが存在しません。"
            Case 9540
                GetPatternErrMesg = "パタンが存在しません。"
            Case Else
                GetPatternErrMesg = "エラー発生(Code:" & iErr & ")"
        End Select

    End Function
#End Region
End Module
End Namespace
