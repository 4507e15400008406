Imports Mono.Data.Sqlite
Imports Cylaza.Sysatro.CAS.Core
Imports Cylaza.Sysatro.CAS.SqlDataLayer

Namespace Cylaza.Sysatro.CAS.Domain

    ''' <summary>Service and equipment lines of admitted patients: numbers, prices, checks and saving.</summary>
    Public Class ServiceEntryBLL

        ''' <summary>The next service number of a financial year.</summary>
        Public Function GetServiceId(finYear As String) As String
            ' SVC_NO is compared as an integer, so numbers "7" and "12" give 13 where a text
            ' maximum would pick "7"; a year with no lines starts at 1. Nothing is written, so two
            ' calls before a save return the same number.
            Return Scalar("SELECT IFNULL(MAX(CAST(SVC_NO AS INTEGER)), 0) + 1 FROM SERVICE_LINE WHERE SVC_FINYEAR = @p0", finYear).ToString()
        End Function

        ''' <summary>The admission's saved lines of one kind (Service_Equip Y or N), with the outlet's view of them.</summary>
        Public Function ListAllServiceEntry(entry As ServiceEntryDto, order As String, schemeNameDisplay As String, scCode As String) As DataTable
            ' RowSlno always counts by ascending SVC_SLNO, so with order "DESC" the rows come
            ' newest first while RowSlno counts down; any other order string sorts ascending.
            ' Equipment lines join procedure and equipment name with " - ", and PtPresentOutlet is
            ' "Y" for lines made at entry.OU_Code.
            Return Query("SELECT ROW_NUMBER() OVER (ORDER BY L.SVC_SLNO) AS RowSlno, strftime('%d/%m/%Y %H:%M', L.SVD_DATE) AS ServiceDate, " &
                "L.SVC_NO AS ServiceNo, CASE WHEN L.SVC_EQUIP = 'Y' THEN P.PD_DESC || ' - ' || IFNULL(E.EQ_NAME, '') ELSE P.PD_DESC END AS ProDesc, " &
                "D.DO_NAME AS DocName, L.SVC_QTY AS ServQty, L.SVC_RATE AS ServRate, L.SVN_DISAMT, L.SVC_AMOUNT AS ServAmt, " &
                "IFNULL(L.SVN_TOTTAX, 0) AS Tottax, L.SVC_INSURED AS scheme, L.SVC_STATUS AS ServcStatus, U.US_NAME AS UserName, " &
                "L.SVC_RESTAURANTSERIALNO, L.SVC_FINYEAR AS FinYear, CASE WHEN L.OU_CODE = @p2 THEN 'Y' ELSE 'N' END AS PtPresentOutlet, " &
                "L.OU_CODE AS OuCode, O.OU_NAME AS OutletName, L.SVC_SLNO AS ServcSlno FROM SERVICE_LINE L " &
                "LEFT JOIN PROCEDURES P ON P.PD_CODE = L.PD_CODE LEFT JOIN EQUIPMENT E ON E.EQ_CODE = L.EQ_CODE " &
                "LEFT JOIN DOCTOR D ON D.DO_CODE = L.DO_CODE LEFT JOIN USERS U ON U.US_CODE = L.US_CODE " &
                "LEFT JOIN OUTLET O ON O.OU_CODE = L.OU_CODE WHERE L.IP_NO = @p0 AND L.SVC_EQUIP = @p1 ORDER BY L.SVC_SLNO" &
                If(order = "DESC", " DESC", ""), entry.IP_No, entry.Service_Equip, entry.OU_Code)
        End Function

        ''' <summary>
        ''' A saved entry's lines: the line named by ServiceSlno, or, when that is "", every line of
        ''' the service number of the admission and financial year.
        ''' </summary>
        Private Function EntryLines(columns As String, entry As ServiceEntryDto, equipment As String) As DataTable
            ' columns goes into the SQL text as is, so callers pass fixed column lists. A
            ' non-empty ServiceSlno selects by line number alone, ignoring admission and number,
            ' but SVC_EQUIP = @p4 still applies, so a line of the other kind yields no row.
            Return Query("SELECT L.SVC_NO AS ServiceNo, L.IP_NO AS IpNo, L.SVC_FINYEAR AS FinYear, L.SVD_DATE, " & columns &
                " FROM SERVICE_LINE L LEFT JOIN PROCEDURES P ON P.PD_CODE = L.PD_CODE LEFT JOIN DOCTOR D ON D.DO_CODE = L.DO_CODE " &
                "LEFT JOIN EQUIPMENT E ON E.EQ_CODE = L.EQ_CODE LEFT JOIN TAX T ON T.TXC_CODE = L.SVC_TAXCODE " &
                "LEFT JOIN DISCOUNT_AUTHORITY A ON A.DA_CODE = L.DA_CODE LEFT JOIN DISCOUNT_CATEGORY C ON C.DC_CODE = L.DC_CODE " &
                "WHERE L.SVC_EQUIP = @p4 AND (CASE WHEN @p0 <> '' THEN L.SVC_SLNO = CAST(@p0 AS INTEGER) " &
                "ELSE L.SVC_NO = @p1 AND L.IP_NO = @p2 AND L.SVC_FINYEAR = @p3 END) ORDER BY L.SVC_SLNO",
                entry.ServiceSlno, entry.ServiceNo, entry.IP_No, entry.Service_FinYear, equipment)
        End Function

        Public Function GetInfoOnEquipServiceEntry(entry As ServiceEntryDto, schemeNameDisplay As String, scCode As String) As DataTable
            ' Equipment lines ("Y"); the from and to dates come back as dd/mm/yyyy hh:mm text, not
            ' as dates.
            Return EntryLines("L.SVC_SLNO AS ServiceSlno, P.PD_DESC AS ProcedureDesc, L.PD_CODE AS ProcedureCode, " &
                "strftime('%d/%m/%Y %H:%M', L.SVC_FROMDATE) AS FromDate, strftime('%d/%m/%Y %H:%M', L.SVC_TODATE) AS ToDate, " &
                "L.SVC_QTY AS Qty, D.DO_NAME AS DoctorName, L.DO_CODE AS DoctorCode, E.EQ_NAME AS Equipment, L.EQ_CODE AS Equipcode, " &
                "L.SVC_HOURLY AS Hrly, L.SVC_MINHR AS MinHr, L.SVC_RATE AS HrlyRate, L.SVC_DISPER AS HrlyRateDisc, " &
                "L.SVC_INSURED AS RPCInsured, IFNULL(L.PK_CODE, '') AS PKCODE, L.SVC_STATUS AS ServiceStatus", entry, "Y")
        End Function

        Public Function GetInfoOnMultiServiceEntry(entry As ServiceEntryDto, schemeNameDisplay As String, scCode As String) As DataTable
            ' Service lines ("N"); the IFNULLs give 0 or "" where a line has no tax, copay,
            ' package or discount data.
            Return EntryLines("L.SVC_SLNO AS ServSlno, P.PD_DESC AS ProDesc, L.PD_CODE AS ProCode, D.DO_NAME AS DoctorName, " &
                "L.DO_CODE AS DocCode, L.SVC_QTY AS Unit, L.SVC_RATE AS Rate, L.SVC_DISPER AS DisPer, L.SVN_DISAMT AS DisAmt, " &
                "IFNULL(L.SVN_TAXSPLITPER, 0) AS TAXSPLITPER, IFNULL(L.SVN_TAXPER, 0) AS SVN_TAXPER, IFNULL(L.SVC_COPAYAMT, 0) AS CoPayAmt, " &
                "IFNULL(L.SVN_TOTTAX, 0) AS SVN_TOTTAX, L.SVC_INSURED AS RPCInsur, IFNULL(L.PK_CODE, '') AS PKCODE, " &
                "IFNULL(L.SVC_COPAYPER, 0) AS COPAYPER, IFNULL(A.DA_NAME, '') AS authority, IFNULL(L.DA_CODE, '') AS DaCode, " &
                "IFNULL(C.DC_NAME, '') AS DisCategory, IFNULL(L.DC_CODE, '') AS DcCode, L.SVC_STATUS AS ServiceCancel, " &
                "P.PD_RATEEDIT AS PDC_RATEDIT, IFNULL(T.TXC_DESC, '') AS TXC_DESC, IFNULL(L.SVN_TOTTAXCH, 0) AS SVN_TOTTAXCH, " &
                "IFNULL(L.SVN_TOTTAXCR, 0) AS SVN_TOTTAXCR, IFNULL(L.SVC_TAXCODE, '') AS SVC_TAXCODE, " &
                "L.SVC_RESTAURANTSERIALNO AS Svc_Restaurantserialno, IFNULL(L.SVC_TAXONNET, '') AS SVC_TAXONNET, L.SVD_DATE AS ServDate",
                entry, "N")
        End Function

        Public Function InsertEquipServiceEntry(lines As List(Of ServiceEntryDto), crLimitPtNo As String) As String
            ' Each line's own Service_Equip sets its kind, so this and InsertMultiServiceEntry
            ' save alike.
            Return SaveLines(lines, crLimitPtNo)
        End Function

        Public Function InsertMultiServiceEntry(lines As List(Of ServiceEntryDto), crLimitPtNo As String) As String
            Return SaveLines(lines, crLimitPtNo)
        End Function

        ''' <summary>
        ''' Saves the lines in one transaction: a line whose ServiceSlno names a saved line updates it
        ''' ("C" in ServiceCancel cancels it), any other is inserted. With a credit-limit patient
        ''' number the lines' discounts are drawn from that patient's discount balance. A line on the
        ''' package (svc_package "Y") is charged the package rate. Answers "True", "False", or why
        ''' nothing was saved.
        ''' </summary>
        Private Function SaveLines(lines As List(Of ServiceEntryDto), crLimitPtNo As String) As String
            Dim settings As New SettingsBLL()
            Using connection As SqliteConnection = Connect()
                Using transaction As SqliteTransaction = connection.BeginTransaction()
                    ' Net new discount of this save over active lines. Example: a line whose
                    ' discount moved from 100 to 150 plus a new line with 40 gives 50 + 40 = 90.
                    Dim discount As Double = 0
                    For Each line As ServiceEntryDto In lines
                        ' Package lines take packageRate through Val, so a blank package rate
                        ' prices them at 0.
                        Dim rate As Double = If(line.svc_package = "Y", Val(line.packageRate), line.ServiceRate)
                        Dim gross As Double = line.ServiceQty * rate
                        ' Example: quantity 2 at rate 500 has gross 1000; an equipment line at 10%
                        ' gets discount 100 and saves SVC_AMOUNT 900, while a service line with
                        ' concession 50 saves 950.
                        Dim discountAmount As Double = If(line.Service_Equip = "Y", gross * line.ServiceDiscPersnt / 100, line.ServiceConcession)
                        Dim status As String = If(line.ServiceCancel = "C", "C", "A")
                        ' Cancelled lines add nothing, and a line whose discount fell lowers the
                        ' total, so a save that only cuts discounts leaves the balance untouched.
                        If status = "A" Then discount += discountAmount - Val(line.PreviousDiscAmount)
                        ' Each value sits at the index of its @p placeholder, @p0 to @p37, and
                        ' both statements read the same array, so inserting or moving an entry
                        ' shifts every later placeholder in both. The year comes from ServiceDate;
                        ' a service line's dates are stored as Nothing.
                        Dim values() As Object = {line.ServiceNo, settings.GetFinancialYear(line.ServiceDate), line.IP_No, line.ServiceDate,
                            line.Service_Equip, line.ProcedureCode, line.DoctorCode, line.EquipCode,
                            If(line.Service_Equip = "Y", CObj(line.ProcedureUsedFromDate), Nothing),
                            If(line.Service_Equip = "Y", CObj(line.ProcedureUsedToDate), Nothing), line.ProcedureHour,
                            line.ProcedureMinimumHour, line.ServiceQty, rate, line.ServiceDiscPersnt, discountAmount,
                            gross - discountAmount, line.IP_CoPayPercnt, line.IP_coPayamt, line.DA_Code, line.DC_Code,
                            If(line.IsInsured, "Y", "N"), line.svc_pkcode, status, line.svn_taxcode, line.svc_taxPer, line.svc_tot_tax,
                            Val(line.tot_taxch), Val(line.tot_taxcr), line.SVN_TAXSPLITPER, line.taxon_net, line.OU_Code, line.US_Code,
                            line.MultiHospitalCode, line.BD_Code, line.RC_Code, line.RECADDED, line.ServiceSlno}
                        Dim updated As Integer = 0
                        ' The update leaves number, year, admission, date, kind, outlet, hospital,
                        ' bed and room fields as first saved; only charges, codes, status and user
                        ' change.
                        If IsNumeric(line.ServiceSlno) Then
                            updated = Execute(connection, "UPDATE SERVICE_LINE SET SVC_STATUS = @p23, PD_CODE = @p5, DO_CODE = @p6, " &
                                "EQ_CODE = @p7, SVC_FROMDATE = @p8, SVC_TODATE = @p9, SVC_HOURLY = @p10, SVC_MINHR = @p11, SVC_QTY = @p12, " &
                                "SVC_RATE = @p13, SVC_DISPER = @p14, SVN_DISAMT = @p15, SVC_AMOUNT = @p16, SVC_COPAYPER = @p17, " &
                                "SVC_COPAYAMT = @p18, DA_CODE = @p19, DC_CODE = @p20, SVC_INSURED = @p21, PK_CODE = @p22, " &
                                "SVC_TAXCODE = @p24, SVN_TAXPER = @p25, SVN_TOTTAX = @p26, SVN_TOTTAXCH = @p27, SVN_TOTTAXCR = @p28, " &
                                "SVN_TAXSPLITPER = @p29, SVC_TAXONNET = @p30, US_CODE = @p32 WHERE SVC_SLNO = CAST(@p37 AS INTEGER)", values)
                        End If
                        ' Reached when ServiceSlno is not numeric or names no saved line; the
                        ' insert does not write SVC_SLNO and never reads @p37.
                        If updated = 0 Then
                            Execute(connection, "INSERT INTO SERVICE_LINE (SVC_NO, SVC_FINYEAR, IP_NO, SVD_DATE, SVC_EQUIP, PD_CODE, DO_CODE, " &
                                "EQ_CODE, SVC_FROMDATE, SVC_TODATE, SVC_HOURLY, SVC_MINHR, SVC_QTY, SVC_RATE, SVC_DISPER, SVN_DISAMT, " &
                                "SVC_AMOUNT, SVC_COPAYPER, SVC_COPAYAMT, DA_CODE, DC_CODE, SVC_INSURED, PK_CODE, SVC_STATUS, SVC_TAXCODE, " &
                                "SVN_TAXPER, SVN_TOTTAX, SVN_TOTTAXCH, SVN_TOTTAXCR, SVN_TAXSPLITPER, SVC_TAXONNET, OU_CODE, US_CODE, " &
                                "MH_CODE, BD_CODE, RC_CODE, SVC_RECADDED) VALUES (@p0, @p1, @p2, @p3, @p4, @p5, @p6, @p7, @p8, @p9, @p10, " &
                                "@p11, @p12, @p13, @p14, @p15, @p16, @p17, @p18, @p19, @p20, @p21, @p22, @p23, @p24, @p25, @p26, @p27, " &
                                "@p28, @p29, @p30, @p31, @p32, @p33, @p34, @p35, @p36)", values)
                        End If
                    Next
                    ' Checked after every line is written but before Commit, so a shortfall
                    ' returns without committing any line. Example: a balance of 80 against a
                    ' discount of 90 refuses the whole save, as does a patient with no balance
                    ' row.
                    If crLimitPtNo <> "" AndAlso discount > 0 Then
                        Dim balance As Object = Scalar(connection, "SELECT DB_BALANCE FROM DISCOUNT_BALANCE WHERE PT_NO = @p0", crLimitPtNo)
                        If balance Is Nothing OrElse CDbl(balance) < discount Then
                            Return "Discount exceeds the available discount balance"
                        End If
                        ' Runs on the same connection before the single Commit, so the lines and
                        ' the balance change are saved together.
                        Execute(connection, "UPDATE DISCOUNT_BALANCE SET DB_BALANCE = DB_BALANCE - @p1 WHERE PT_NO = @p0", crLimitPtNo, discount)
                    End If
                    transaction.Commit()
                    Return "True"
                End Using
            End Using
        End Function

        ''' <summary>The procedure's rate for the room category in the hospital, 0 when it has none.</summary>
        Public Function getProcServiceRate(proCode As String, rcCode As String, mhCode As String) As Double
            Return CDbl(If(Scalar("SELECT PR_RATE FROM PROCEDURE_RATE WHERE PD_CODE = @p0 AND RC_CODE = @p1 AND MH_CODE = @p2", proCode, rcCode, mhCode), 0))
        End Function

        Public Function getProcServiceDiscount(proCode As String, rcCode As String) As Double
            ' Unlike getProcServiceRate, this lookup is not narrowed to a hospital; no rate row
            ' gives 0.
            Return CDbl(If(Scalar("SELECT PR_DISCPER FROM PROCEDURE_RATE WHERE PD_CODE = @p0 AND RC_CODE = @p1", proCode, rcCode), 0))
        End Function

        Private Function SchemeRate(column As String, scCode As String, rcCode As String, procCode As String, hoCode As String) As Double
            ' column is written into the SQL text, so only the fixed names from the two callers
            ' below reach it; a missing scheme rate row reads as 0, the same as a stored 0.
            Return CDbl(If(Scalar("SELECT " & column & " FROM SCHEME_RATE WHERE SC_CODE = @p0 AND RC_CODE = @p1 AND PD_CODE = @p2 AND MH_CODE = @p3",
                scCode, rcCode, procCode, hoCode), 0))
        End Function

        ''' <summary>The scheme's rate of the procedure for the room category.</summary>
        Public Function getProcSchemeRate(scCode As String, billType As String, rcCode As String, procCode As String, hoCode As String) As Double
            Return SchemeRate("SCN_RATE", scCode, rcCode, procCode, hoCode)
        End Function

        Public Function getProcSchemeDiscount(scCode As String, billType As String, rcCode As String, procCode As String, hoCode As String) As Double
            Return SchemeRate("SCN_DISCPER", scCode, rcCode, procCode, hoCode)
        End Function

        Public Function GetSchemeServiceCopay(hoCode As String, scCode As String, proCode As String, rcCode As String) As DataTable
            ' Returns a table rather than a number, empty when the scheme has no rate row for this
            ' procedure, room category and hospital, so callers check the row count.
            Return Query("SELECT SCN_COPAYPER FROM SCHEME_RATE WHERE MH_CODE = @p0 AND SC_CODE = @p1 AND PD_CODE = @p2 AND RC_CODE = @p3",
                hoCode, scCode, proCode, rcCode)
        End Function

        ''' <summary>
        ''' The entries of a picker (PROCEDURE, DOCTOR, EQUIPMENT, AUTHORITY, CATEGORY or TAX) whose name
        ''' holds the text, as Code and Name and what choosing one fills in beside them.
        ''' </summary>
        Public Function GetLookupList(listName As String, searchText As String) As DataTable
            Dim sql As String
            ' Every list gives Code and Name so one picker can show any of them; PROCEDURE and TAX
            ' both also give TaxCode, TaxDesc, TaxPer and TaxSplit, so choosing either fills the
            ' tax fields the same way.
            Select Case listName
                Case "PROCEDURE"
                    ' The LEFT JOIN keeps procedures without a tax code, with "" description and 0
                    ' percentages.
                    sql = "SELECT P.PD_CODE AS Code, P.PD_DESC AS Name, P.PD_RATEEDIT AS RateEdit, P.TXC_CODE AS TaxCode, " &
                        "IFNULL(T.TXC_DESC, '') AS TaxDesc, IFNULL(T.TXC_PER, 0) AS TaxPer, IFNULL(T.TXC_SPLITPER, 0) AS TaxSplit " &
                        "FROM PROCEDURES P LEFT JOIN TAX T ON T.TXC_CODE = P.TXC_CODE WHERE P.PD_DESC LIKE @p0 ORDER BY P.PD_DESC"
                Case "DOCTOR"
                    sql = "SELECT DO_CODE AS Code, DO_NAME AS Name FROM DOCTOR WHERE DO_NAME LIKE @p0 ORDER BY DO_NAME"
                Case "EQUIPMENT"
                    sql = "SELECT EQ_CODE AS Code, EQ_NAME AS Name, EQ_HOURLY AS Hourly, EQ_MINHR AS MinHr, EQ_RATE AS Rate " &
                        "FROM EQUIPMENT WHERE EQ_NAME LIKE @p0 ORDER BY EQ_NAME"
                Case "AUTHORITY"
                    sql = "SELECT DA_CODE AS Code, DA_NAME AS Name FROM DISCOUNT_AUTHORITY WHERE DA_NAME LIKE @p0 ORDER BY DA_NAME"
                Case "CATEGORY"
                    sql = "SELECT DC_CODE AS Code, DC_NAME AS Name FROM DISCOUNT_CATEGORY WHERE DC_NAME LIKE @p0 ORDER BY DC_NAME"
                Case "TAX"
                    sql = "SELECT TXC_CODE AS Code, TXC_DESC AS Name, TXC_CODE AS TaxCode, TXC_DESC AS TaxDesc, TXC_PER AS TaxPer, " &
                        "TXC_SPLITPER AS TaxSplit FROM TAX WHERE TXC_DESC LIKE @p0 ORDER BY TXC_DESC"
                Case Else
                    ' An unknown list name gets an empty table with no columns rather than an
                    ' error.
                    Return New DataTable()
            End Select
            ' The text is wrapped in % for a contains match: an empty search lists every named
            ' entry, and % or _ typed by the user act as wildcards. SQLite's LIKE ignores case for
            ' ASCII letters.
            Return Query(sql, "%" & searchText & "%")
        End Function

        ''' <summary>
        ''' Whether the package covers qty of the procedure: "0" when the package lacks it, else
        ''' "Y" or "N", the quantity left (what the package holds less what the admission used,
        ''' the line's old quantity given back) and the package rate, joined by "-".
        ''' </summary>
        Public Function GetPackageItemAvail(itemType As String, pkCode As String, ipNo As String, pdCode As String, qty As String, oldQty As String) As String
            Dim item As DataTable = Query("SELECT PKI_QTY, PKI_RATE FROM PACKAGE_ITEM WHERE PK_CODE = @p0 AND PD_CODE = @p1", pkCode, pdCode)
            ' A procedure not in the package answers "0" alone, with no balance or rate.
            If item.Rows.Count = 0 Then Return "0"
            ' Counts every active line of this procedure charged to the package on the admission,
            ' including the line being edited, which is why oldQty is added back.
            Dim used As Double = CDbl(Scalar("SELECT IFNULL(SUM(SVC_QTY), 0) FROM SERVICE_LINE WHERE IP_NO = @p0 AND PK_CODE = @p1 " &
                "AND PD_CODE = @p2 AND SVC_STATUS <> 'C'", ipNo, pkCode, pdCode))
            ' Only the first item row is read. Example: package quantity 5, 4 used of which 1 is
            ' the edited line, oldQty 1, qty 2: balance 5 - 4 + 1 = 2, so the answer is "Y-2-" and
            ' the rate. An oldQty of "" reads as 0 through Val.
            Dim balance As Double = CDbl(item.Rows(0)("PKI_QTY")) - used + Val(oldQty)
            Return If(balance >= Val(qty), "Y", "N") & "-" & balance & "-" & item.Rows(0)("PKI_RATE")
        End Function

        ''' <summary>
        ''' The insurance credit limit against what the admission's insured lines have used, less
        ''' priorAmount (the lines being changed), plus amount: "flag,limit,balance,message". The
        ''' flag is N within the limit, and past it Y (refuse) or Q (ask) as the insurance says.
        ''' </summary>
        Public Function CreditLimit(limitType As String, ipNo As String, insCode As String, hoCode As String, amount As Double, priorAmount As Double) As String
            Dim insurance As DataTable = Query("SELECT INS_CREDITLIMIT, INS_CLBLOCK FROM INSURANCE WHERE INS_SLNO = @p0", insCode)
            ' No insurance row, or a limit of 0 or less, means no limit: "N,0,0," with an empty
            ' message.
            If insurance.Rows.Count = 0 OrElse CDbl(insurance.Rows(0)("INS_CREDITLIMIT")) <= 0 Then Return "N,0,0,"
            Dim limit As Double = CDbl(insurance.Rows(0)("INS_CREDITLIMIT"))
            Dim used As Double = CDbl(Scalar("SELECT IFNULL(SUM(SVC_AMOUNT), 0) FROM SERVICE_LINE WHERE IP_NO = @p0 AND SVC_INSURED = 'Y' " &
                "AND SVC_STATUS <> 'C'", ipNo))
            ' priorAmount removes what the edited lines already count, so they are not counted
            ' twice. Example: limit 10000, used 8000, priorAmount 500, amount 3000 gives 10000 -
            ' (8000 - 500 + 3000) = -500, so the flag is Y or Q and the message names 500.00.
            Dim balance As Double = limit - (used - priorAmount + amount)
            ' A balance of exactly 0 still counts as within the limit; limit and balance enter the
            ' answer in default number format, the message in two decimals.
            If balance >= 0 Then Return "N," & limit & "," & balance & ",Credit Limit: " & limit.ToString("0.00") & "  Balance: " & balance.ToString("0.00")
            ' INS_CLBLOCK "Y" refuses outright; any other value asks the user.
            If insurance.Rows(0)("INS_CLBLOCK").ToString() = "Y" Then
                Return "Y," & limit & "," & balance & ",Credit limit of " & limit.ToString("0.00") & " exceeded by " & (-balance).ToString("0.00")
            End If
            Return "Q," & limit & "," & balance & ",Credit limit of " & limit.ToString("0.00") & " will be exceeded by " & (-balance).ToString("0.00") & ". Save anyway?"
        End Function

        ''' <summary>What a saved insured line ("PATSER") already counts against the credit limit.</summary>
        Public Function GetPreviousValue(valueType As String, serviceSlno As String) As Double
            ' A line that is cancelled, not insured or not found gives 0, matching the lines
            ' CreditLimit sums, so its result can be passed there as priorAmount.
            Return CDbl(If(Scalar("SELECT SVC_AMOUNT FROM SERVICE_LINE WHERE SVC_SLNO = CAST(@p0 AS INTEGER) AND SVC_INSURED = 'Y' " &
                "AND SVC_STATUS <> 'C'", serviceSlno), 0))
        End Function

    End Class

End Namespace
