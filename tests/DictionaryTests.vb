Imports DLL_Dictionary
Imports Xunit

Public Class DictionaryTests
    ''' <summary>
    ''' xUnit builds a new test class object for each test, so each test gets its own instance.
    ''' </summary>
    Private dict As New clsDictionary("tc", 0)

    <Fact>
    Public Sub ListsDictionariesAndSections()
        Assert.Equal(2, dict.RefreshDictionary().Rows.Count)
        Assert.Equal("Seeds", dict.SelectedDictionary("1").Rows(1)("dict_name"))
    End Sub

    <Fact>
    Public Sub LevelIsTwoOnlyWithLevelTwoCategories()
        ' Dictionary 1 has level-two categories and reports 2, while dictionary 2 has none and
        ' reports 1.
        Assert.Equal(2, dict.iGetDictLevel("1"))
        Assert.Equal(1, dict.iGetDictLevel("2"))
    End Sub

    <Fact>
    Public Sub ReadsCategories()
        Assert.Equal("Warm", dict.refreshCategory("1").Rows(0)("cat_name"))
        Assert.Equal(3, dict.refreshCategoryForDefaultDict(2, "1").Rows.Count)
        Assert.Equal("2", dict.GetSubCategory("herb", "1"))
    End Sub

    <Fact>
    Public Sub FallsBackWhenDatabaseFails()
        Dim db = Environment.GetEnvironmentVariable("DICT_DB")
        ' Any clsDB created from here on gets this connection string, and that file cannot be
        ' opened.
        Environment.SetEnvironmentVariable("DICT_DB", "Data Source=/no/x.db")
        Try
            Assert.Null(dict.refreshCategory("1"))
            Assert.Equal(1, dict.iGetDictLevel("1"))
            Assert.Equal("0", dict.GetSubCategory("herb", "1"))
        Finally
            ' Restores the original value even when an assertion fails, so other tests still reach
            ' the real database.
            Environment.SetEnvironmentVariable("DICT_DB", db)
        End Try
    End Sub
End Class
