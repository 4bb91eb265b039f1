''' <summary>
''' 請求明細書（児童）の起動：引数の読込みと確認は SK001 の Load が行う
''' </summary>
Module Module1

    Sub Main()
        Application.Run(New SK001)
    End Sub

End Module
