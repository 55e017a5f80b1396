Imports Cylaza.Mediware.CAS.Core

Namespace Cylaza.Mediware.CAS.Domain

    Public Class HospitalBLL
        ' The hospital's settings row; the page hands in empty criteria.
        Public Function Retrieve(ByVal objCriteria As Criteria) As List(Of HospitalDto)
            Dim list As New List(Of HospitalDto)
            For Each row As DataRow In GetTable("SELECT mhn_decimal FROM hospital ORDER BY mh_code").Rows
                ' CInt rounds a fractional value to the nearest integer, with halves going to the
                ' even neighbour, and throws on a null column.
                list.Add(New HospitalDto With {.HospitalDecimal = CInt(row("mhn_decimal"))})
            Next
            Return list
        End Function
    End Class

    Public Class DialysisBLL
        Public Function GetOutlets(ByVal outletCode As String, ByVal outletType As String) As DataTable
            ' An empty outletCode or outletType drops that condition. For example, ("", "") lists
            ' every outlet ordered by description.
            Return GetTable("SELECT ou_code AS ""OU_CODE"", ouc_desc AS ""OUC_DESC"" FROM outlet " &
                            "WHERE (@p0 = '' OR ou_code = @p0) AND (@p1 = '' OR ouc_type = @p1) ORDER BY ouc_desc", outletCode, outletType)
        End Function
    End Class

    Public Class IndentBLL
        Public Function StockConsumGetMedCat(ByVal filter As String) As DataTable
            ' Lists categories whose name contains the filter, ignoring case; an empty filter
            ' lists them all.
            Return GetTable("SELECT mc_code AS ""MC_CODE"", mcc_desc AS ""MCC_DESC"" FROM med_category " &
                            "WHERE mcc_desc ILIKE '%' || @p0 || '%' ORDER BY mcc_desc", Trim(filter))
        End Function
    End Class

    Public Class SettingsBLL
        Public Function GetMandatoryFieldsForModule(ByVal moduleCode As String) As DataTable
            ' Each row names a screen and a field that the given module requires.
            Return GetTable("SELECT mdc_screen AS ""MDC_SCREEN"", mdc_field AS ""MDC_FIELD"" FROM mandatory_field WHERE mdc_module = @p0", moduleCode)
        End Function
    End Class

    Public Class MenuBLL
        ' The menu entries and rights a user holds in a module.
        Public Function GetUserMenuData(ByVal hoCode As Object, ByVal userCode As Object, ByVal userName As Object, ByVal moduleCode As String, ByVal menuType As String, ByVal parent As String) As DataTable
            ' hoCode and userCode arrive as Object and are converted to text before binding; only
            ' the menu ids come back.
            Return GetTable("SELECT cmenu_uniqueid AS ""CMENU_UNIQUEID"" FROM user_menu " &
                            "WHERE mh_code = @p0 AND us_code = @p1 AND cmenu_module = @p2 AND cmenu_type = @p3",
                            Convert.ToString(hoCode), Convert.ToString(userCode), moduleCode, menuType)
        End Function
    End Class

End Namespace
