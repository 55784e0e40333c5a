' Builds dictionary and category queries. Each method gets its SQL text from the shared clsSQL
' instance, then either wraps the query in a new clsDB or reads one column through sExReader.
' Errors are caught and replaced with a fallback value of 1, Nothing or 0.
Imports System
Imports DLL_Connection
Imports DLL_SQL


Imports System.Windows.Forms
Imports System.Data.OleDb

Public Class clsDictionary
    Private clsSQL As New clsSQL
    Private msLang As String = "tc"
    Private miGuard As Integer = 0

    Sub New(ByVal psLang As String, ByVal piGuard As Integer)
        Me.msLang = psLang
        Me.miGuard = piGuard
    End Sub

    Public Function RefreshDictionary() As clsDB
        Dim clsDB As New clsDB()
        ' The refresh query is bound to the new object's own Connection before the object is
        ' returned.
        clsDB.setClsDB(Me.clsSQL.frmConcultation_RefreshDictInfo, clsDB.Connection, True)

        Return clsDB
    End Function

    Public Function SelectedDictionary(ByVal psDict_1_no As String) As clsDB
        Return New clsDB(Me.clsSQL.frmConcultation_GetDictInfo(psDict_1_no))
    End Function

    Public Function iGetDictLevel(ByVal psDict_2_no As String) As Integer
        Dim clsDB As New clsDB
        Dim sCount As String

        Try
            sCount = clsDB.sExReader(clsSQL.getDictLevel(psDict_2_no), "count_no")

            ' For example, a count of "3" gives level 2 and "0" gives level 1. A non-numeric value
            ' makes CDbl throw, and the Catch then returns 1.
            If CDbl(sCount) > 0 Then Return 2
            Return 1

        Catch ex As Exception
            Return 1
        End Try
    End Function

    'refresh tab
    Public Function refreshCategory(ByVal psDict_2_no As String) As clsDB
        Try

            Return New clsDB(Me.clsSQL.fetchDictCat1(psDict_2_no))
        Catch ex As Exception
            ' Callers must check for Nothing before using the result.
            Return Nothing
        End Try
    End Function

    Public Function refreshCategoryForDefaultDict(ByVal piLevel As Integer, ByVal psDict_no As String) As clsDB
        Try

            Return New clsDB(Me.clsSQL.fetchDictLevel(piLevel, psDict_no))
        Catch ex As Exception
            Return Nothing
        End Try
    End Function

    Public Function GetSubCategory(ByVal psCategoryType As String, ByVal piTabID As String) As String
        Dim clsDB As New clsDB
        Try
            Return clsDB.sExReader(clsSQL.GetSubCategory(psCategoryType, piTabID), "counter")
        Catch ex As Exception
            ' The 0 is returned as the string "0".
            Return 0
        End Try
    End Function

End Class
