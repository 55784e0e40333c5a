Namespace Global.DLL_SQL
    Public Class clsSQL
        ''' <summary>
        ''' Each function returns an array in the form setClsDB expects: SQL text first, then
        ''' parameter values in placeholder order.
        ''' </summary>
        Public Function frmConcultation_RefreshDictInfo() As Object()
            Return {"SELECT * FROM dict_1"}
        End Function

        Public Function frmConcultation_GetDictInfo(ByVal psDict_1_no As String) As Object()
            Return {"SELECT * FROM dict_2 WHERE dict_1_no = ?", psDict_1_no}
        End Function

        Public Function getDictLevel(ByVal psDict_2_no As String) As Object()
            ' The count comes back under the alias count_no, so it can be read by that column
            ' name.
            Return {"SELECT COUNT(*) AS count_no FROM dict_cat WHERE dict_2_no = ? AND cat_level = 2", psDict_2_no}
        End Function

        ''' <summary>
        ''' piLevel comes before psDict_no because cat_level is the first placeholder in the WHERE
        ''' clause.
        ''' </summary>
        Public Function fetchDictLevel(ByVal piLevel As Integer, ByVal psDict_no As String) As Object()
            Return {"SELECT * FROM dict_cat WHERE cat_level = ? AND dict_2_no = ?", piLevel, psDict_no}
        End Function

        Public Function fetchDictCat1(ByVal psDict_2_no As String) As Object()
            ' For psDict_2_no "5", this binds cat_level = 1 and dict_2_no = "5".
            Return fetchDictLevel(1, psDict_2_no)
        End Function

        Public Function GetSubCategory(ByVal psCategoryType As String, ByVal piTabID As String) As Object()
            Return {"SELECT COUNT(*) AS counter FROM dict_cat WHERE cat_type = ? AND parent_no = ?", psCategoryType, piTabID}
        End Function
    End Class
End Namespace
