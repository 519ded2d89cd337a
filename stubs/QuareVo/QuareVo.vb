' Stand-in for QuareVo, the program that the manager downloads and starts: a window titled QuareVo.
Module QuareVo
    Sub Main()
        Application.Run(New Form With {.Text = "QuareVo"})
    End Sub
End Module
