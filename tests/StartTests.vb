''' <summary>
''' Checks the title and column headers that App.Main recorded when the program first started with
''' default conditions.
''' </summary>
Public Class StartTests
    <Fact>
    Public Sub MainWindowShowsTheDefaultConditions()
        App.Main()
        Assert.Equal("湿り空気(スプルングの式)", StartTitle)
        Assert.Equal("乾球温度[℃] 湿球温度[℃] 相対湿度[%] 絶対湿度[kg/kg(DA] 露点温度[℃] 比エンタルピ[kJ/kg(DA)] 比熱[kJ/kg(DA)K] 比容積[m^3/kg(DA)]", StartHeaders)
    End Sub
End Class
