''' <summary>
''' 請求明細書（施設）の起動：引数の読込みと確認は SK002 の Load が行う
''' </summary>
Module Module1

    Sub Main()
        Application.Run(New SK002)
    End Sub

End Module
