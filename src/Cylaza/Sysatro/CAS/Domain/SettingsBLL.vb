Imports Cylaza.Sysatro.CAS.Core
Imports Cylaza.Sysatro.CAS.SqlDataLayer

Namespace Cylaza.Sysatro.CAS.Domain

    Public Class SettingsBLL

        ''' <summary>The financial year (April to March) that holds a date, as "2026-27".</summary>
        Public Function GetFinancialYear(day As Date) As String
            ' Months April to December belong to the year that starts in the same calendar year,
            ' and January to March belong to the one that started the year before. For 15 Feb 2026
            ' the month is 2, so first is 2025. For 1 Apr 2026 it is 2026.
            Dim first As Integer = If(day.Month >= 4, day.Year, day.Year - 1)
            ' Only the last two digits of the closing year are kept, padded to two: 2025 gives
            ' "2025-26", and 2099 gives 2100 Mod 100 = 0, so "2099-00".
            Return first & "-" & ((first + 1) Mod 100).ToString("00")
        End Function

    End Class

    Public Class HospitalBLL

        Public Function Retrieve(selection As Criteria) As List(Of HospitalDto)
            Dim hospitals As New List(Of HospitalDto)
            For Each row As DataRow In Query("SELECT MH_CODE, MHC_DECIMAL FROM HOSPITAL ORDER BY MH_CODE").Rows
                ' Reads every HOSPITAL row, ordered by MH_CODE, into one HospitalDto each, with
                ' the column values converted to the property types as they are assigned.
                hospitals.Add(New HospitalDto With {.HospitalCode = row("MH_CODE"), .HospitalDecimal = row("MHC_DECIMAL")})
            Next
            Return hospitals
        End Function

        Public Function GetTaxSettings(hoCode As String) As DataTable
            ' Gives one row per hospital with that code, or an empty table when none matches, so
            ' callers check Rows.Count before reading row 0.
            Return Query("SELECT MHC_GST, MHC_TAXONNET, MHC_GSTIN FROM HOSPITAL WHERE MH_CODE = @p0", hoCode)
        End Function

    End Class

    Public Class ParameterSettingsBLL

        Public Function RetrieveparamData(hoCode As String) As DataTable
            Return Query("SELECT SRV_DATEEDIT AS srv_dateedit FROM HOSPITAL WHERE MH_CODE = @p0", hoCode)
        End Function

    End Class

    Public Class NurseStationBLL

        ''' <summary>Whether a discount needs its authority and its category.</summary>
        Public Function GetDiscDetls() As DataTable
            Return Query("SELECT AUTHORITY_MAND AS AuthorityMand, CATEGORY_MAND AS CategoryMand FROM DISCOUNT_SETTINGS")
        End Function

        Public Function GetNurseParam(outletCode As String) As NurseStationDto
            ' ExecuteScalar returns Nothing when no outlet has the code, and DBNull when the
            ' column is empty.
            Dim block As Object = Scalar("SELECT OU_BLOCKAFTERVERIFY FROM OUTLET WHERE OU_CODE = @p0", outletCode)
            ' Only the exact text "Y" turns blocking on. A missing outlet, a null column (DBNull
            ' reads as "") or "y" all give False.
            Return New NurseStationDto With {.BlockBillAfterverify = (block IsNot Nothing AndAlso block.ToString() = "Y")}
        End Function

    End Class

    Public Class MenuBLL

        ''' <summary>The user's special rights (CMENU_UNIQUEID) in a module.</summary>
        Public Function GetUserMenuData(hoCode As String, userCode As String, userName As String, moduleCode As String, menuType As String, parent As String) As DataTable
            ' Rows are picked by hospital, user and module alone.
            Return Query("SELECT CMENU_UNIQUEID FROM USER_MENU WHERE MH_CODE = @p0 AND US_CODE = @p1 AND CMENU_MODULE = @p2", hoCode, userCode, moduleCode)
        End Function

    End Class

End Namespace
