''' <summary>
''' Checks that the menu opens on the shipped database with its demo title and a hidden layout
''' button. It also checks that, without the database file, the menu closes instead of creating one.
''' </summary>
Public Class MenuTests
    <Fact>
    Public Sub MenuOpensOnTheShippedDatabase()
        Ui.Run(Sub()
                   Dim menu = Ui.Open(Of Menu)()
                   Assert.True(menu.Visible)
                   Assert.Equal("請求書登録・発行ツール(デモ版)", menu.Text)
                   Assert.False(Ui.Find(Of Button)(menu, "BtnRepCustomize").Visible)
               End Sub)
    End Sub

    <Fact>
    Public Sub WithoutTheDatabaseTheMenuClosesAndMakesNoFile()
        Ui.Run(Sub()
                   ' The connection is closed and dropped before the file is removed, so the menu
                   ' must open its own.
                   dbCommon.dbClose()
                   File.Delete("Invoicing.db")
                   dbCommon.objConnect = Nothing
                   Dim menu = Ui.Open(Of Menu)()
                   Assert.True(menu.IsDisposed OrElse Not menu.Visible)
                   Assert.False(File.Exists("Invoicing.db"))
               End Sub)
    End Sub
End Class
