Imports Cylaza.Sysatro.CAS.Core
Imports Cylaza.Sysatro.CAS.SqlDataLayer

Namespace Cylaza.Sysatro.CAS.Domain

    Public Class InPatientBLL

        ''' <summary>The admission's header: patient, doctor, station, room, bed and package.</summary>
        Public Function GetInPatientInfo(ipNo As String) As DataTable
            ' The LEFT JOINs keep the admission's row when its station, room category, doctor or
            ' package is missing, leaving those names null; Pkc_Status turns the presence of a
            ' package code into "Y" or "N".
            Dim dt As DataTable = Query("SELECT I.PTC_CRLIMITPTNO, I.ADMIT_DATE AS AdmitDate, I.SEX AS Sex, I.YEAR_AGE AS YearAge, " &
                "I.MONTH_AGE AS MonthAge, I.DAY_AGE AS DayAge, I.PATIENT_NAME AS PatientName, O.OU_NAME AS NursingStation, " &
                "R.RC_DESC AS RoomType, I.IPC_TAXREQ, I.RMC_DESC, I.BED_NO AS BedNo, I.BED_CODE AS BedCode, D.DO_NAME AS DoctorName, " &
                "I.SC_CODE AS ScCode, I.RC_CODE AS RcCode, " &
                "CASE WHEN I.PK_CODE IS NULL THEN 'N' ELSE 'Y' END AS Pkc_Status, P.PKC_DESC, I.PK_CODE " &
                "FROM INPATIENT I LEFT JOIN OUTLET O ON O.OU_CODE = I.OU_CODE LEFT JOIN ROOM_CATEGORY R ON R.RC_CODE = I.RC_CODE " &
                "LEFT JOIN DOCTOR D ON D.DO_CODE = I.DO_CODE LEFT JOIN PACKAGE P ON P.PK_CODE = I.PK_CODE WHERE I.IP_NO = @p0", ipNo)
            ' The stamp comes from this machine's clock, not the database, and is set on each
            ' returned row; with no matching admission the table is empty and nothing is stamped.
            dt.Columns.Add("SystemDate", GetType(Date))
            For Each row As DataRow In dt.Rows
                row("SystemDate") = Date.Now
            Next
            Return dt
        End Function

        ''' <summary>The admission's scheme and insurance, when it has either; insNo narrows to one insurance.</summary>
        Public Function InsuranceScheme(ipNo As String, insNo As String) As DataTable
            ' A Nothing insNo becomes "", and @p1 = '' then lets every insurance through; an
            ' admission with neither scheme nor insurance returns no row.
            Return Query("SELECT S.SC_DESC AS SchemeDesc, I.INS_SLNO AS InsurSlno, I.IP_COPAYPER AS CoPayPrsnt FROM INPATIENT I " &
                "LEFT JOIN SCHEME S ON S.SC_CODE = I.SC_CODE WHERE I.IP_NO = @p0 AND (I.SC_CODE IS NOT NULL OR I.INS_SLNO IS NOT NULL) " &
                "AND (@p1 = '' OR I.INS_SLNO = @p1)", ipNo, If(insNo, ""))
        End Function

        ''' <summary>The admission's insurance under a scheme, or "".</summary>
        Public Function getInPatientInsurNo(ipNo As String, scCode As String) As String
            ' Gives "" when the admission has no row under that scheme.
            Return If(Scalar("SELECT INS_SLNO FROM INPATIENT WHERE IP_NO = @p0 AND SC_CODE = @p1", ipNo, scCode), "").ToString()
        End Function

    End Class

    Public Class InsuranceBLL

        Public Function GetInsurancesByInsSlNo(insSlno As String) As InsuranceDto
            ' With no matching insurance the name is "", so callers always get an object rather
            ' than Nothing.
            Return New InsuranceDto With {.InsuranceName = If(Scalar("SELECT INS_NAME FROM INSURANCE WHERE INS_SLNO = @p0", insSlno), "").ToString()}
        End Function

    End Class

    Public Class IPIssuetoPatientsBLL

        ''' <summary>The admission's insurance and copay terms; Nothing when it has no insurance or scheme.</summary>
        Public Function GetIsuranceDataDetails(ipNo As String) As DataTable
            ' IFNULL turns missing codes into "", so callers can compare them as strings; the
            ' copay percentage is not wrapped and may still be null.
            Dim dt As DataTable = Query("SELECT IFNULL(I.INS_SLNO, '') AS INS_SLNO, IFNULL(I.SC_CODE, '') AS SC_CODE, " &
                "IFNULL(I.IP_COPERBASEDON, '') AS IP_COPERBASEDON, IFNULL(N.CU_CODE, '') AS CU_CODE, I.IP_COPAYPER AS PHIP_COPAYMENTPER " &
                "FROM INPATIENT I LEFT JOIN INSURANCE N ON N.INS_SLNO = I.INS_SLNO WHERE I.IP_NO = @p0 " &
                "AND (I.SC_CODE IS NOT NULL OR I.INS_SLNO IS NOT NULL)", ipNo)
            ' Callers must test for Nothing, not for an empty table.
            Return If(dt.Rows.Count > 0, dt, Nothing)
        End Function

    End Class

    Public Class NSPatientSearchBLL

        ''' <summary>The insurance's credit limit and what the admission's insured lines have used of it.</summary>
        Public Function GetPatientCreditLimt(ipNo As String, cuCode As String) As DataTable
            ' The inner joins give no row when the admission has no insurance or its insurance has
            ' another cuCode. CREDIT_GIVEN sums the same lines as CreditLimit: insured and not
            ' cancelled.
            Return Query("SELECT N.INS_CREDITLIMIT AS CREDIT_LIMIT, (SELECT IFNULL(SUM(SVC_AMOUNT), 0) FROM SERVICE_LINE " &
                "WHERE IP_NO = I.IP_NO AND SVC_INSURED = 'Y' AND SVC_STATUS <> 'C') AS CREDIT_GIVEN FROM INPATIENT I " &
                "JOIN INSURANCE N ON N.INS_SLNO = I.INS_SLNO WHERE I.IP_NO = @p0 AND N.CU_CODE = @p1", ipNo, cuCode)
        End Function

        ''' <summary>The discount balance of a credit-limit patient number as a message, or "0".</summary>
        Public Function GetAvailableDIscountBalance(ptNo As String) As String
            Dim balance As Object = Scalar("SELECT DB_BALANCE FROM DISCOUNT_BALANCE WHERE PT_NO = @p0", ptNo)
            ' No balance row, or a balance of 0 or less, both answer "0". Example: 250.5 gives
            ' "Available Discount Balance: 250.50".
            If balance Is Nothing OrElse CDbl(balance) <= 0 Then Return "0"
            Return "Available Discount Balance: " & CDbl(balance).ToString("0.00")
        End Function

    End Class

    Public Class IPConsultBLL

        Public Function Get_IPAdmissDetails(ipNo As String) As DataTable
            Return Query("SELECT IPD_VERIFIEDUPTO FROM INPATIENT WHERE IP_NO = @p0", ipNo)
        End Function

    End Class

    Public Class IPDischargeBLL

        ''' <summary>The discharge date of the admission, or "" when it is not discharged.</summary>
        Public Function CheckDischarge(ipNo As String) As String
            ' Without a discharge date, or with no such admission, the answer is "".
            Return If(Scalar("SELECT DISCHARGE_DATE FROM INPATIENT WHERE IP_NO = @p0", ipNo), "").ToString()
        End Function

    End Class

End Namespace
