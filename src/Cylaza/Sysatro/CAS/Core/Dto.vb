Namespace Cylaza.Sysatro.CAS.Core

    ''' <summary>Base of the data objects: the hospital a record belongs to.</summary>
    Public Class DTO
        ''' <summary>
        ''' Written to the MH_CODE column of each inserted service line; an update leaves the saved
        ''' value as it was.
        ''' </summary>
        Public Property MultiHospitalCode As String = ""
    End Class

    ''' <summary>One service or equipment line of a patient's service entry.</summary>
    Public Class ServiceEntryDto
        Inherits DTO
        ''' <summary>
        ''' When this parses as a number, saving first tries to update that line and inserts only if
        ''' no row changed; "" or other text always inserts. Reading an entry with a non-empty value
        ''' picks just that line.
        ''' </summary>
        Public Property ServiceSlno As String = ""
        Public Property ServiceNo As String = ""
        ''' <summary>
        ''' Only used to find a saved entry's lines; saving works out the financial year from
        ''' ServiceDate instead.
        ''' </summary>
        Public Property Service_FinYear As String = ""
        ''' <summary>
        ''' "Y" marks an equipment line, whose discount is ServiceDiscPersnt of the gross and whose
        ''' from and to dates are kept; any other value is a service line, discounted by the
        ''' ServiceConcession amount.
        ''' </summary>
        Public Property Service_Equip As String = ""
        ''' <summary>
        ''' Set when the object is built, so a line that never assigns it is dated at its creation.
        ''' </summary>
        Public Property ServiceDate As Date = Date.Now
        Public Property IP_No As String = ""
        Public Property OU_Code As String = ""
        Public Property US_Code As String = ""
        Public Property BD_Code As String = ""
        Public Property RC_Code As String = ""
        Public Property ScCode As String = ""
        Public Property INS_Slno As String = ""
        Public Property ProcedureCode As String = ""
        Public Property DoctorCode As String = ""
        Public Property EquipCode As String = ""
        Public Property ProcedureUsedFromDate As Date
        Public Property ProcedureUsedToDate As Date
        Public Property ProcedureHour As String = ""
        Public Property ProcedureMinimumHour As Integer
        Public Property ServiceQty As Double
        Public Property ServiceRate As Double
        Public Property ServiceDiscPersnt As Double
        Public Property ServiceConcession As Double
        ''' <summary>
        ''' Read with Val, so "" counts as 0; it is subtracted from the line's new discount before
        ''' the rest is drawn from the discount balance.
        ''' </summary>
        Public Property PreviousDiscAmount As String = ""
        Public Property IP_CoPayPercnt As Double
        Public Property IP_coPayamt As Double
        Public Property DA_Code As String = ""
        Public Property DC_Code As String = ""
        ''' <summary>
        ''' Only "C" saves the line as cancelled; anything else saves it active.
        ''' </summary>
        Public Property ServiceCancel As String = ""
        Public Property RECADDED As String = ""
        Public Property RPC_Scheme As String = ""
        ''' <summary>
        ''' Saved as "Y" or "N"; only "Y" lines that are not cancelled count against the insurance
        ''' credit limit.
        ''' </summary>
        Public Property IsInsured As Boolean
        Public Property svc_package As String = ""
        Public Property svc_pkcode As String = ""
        ''' <summary>
        ''' Read with Val and charged instead of ServiceRate when svc_package is "Y".
        ''' </summary>
        Public Property packageRate As String = ""
        Public Property svn_taxcode As String = ""
        Public Property svc_taxPer As Double
        Public Property svc_tot_tax As Double
        Public Property tot_taxch As String = ""
        Public Property tot_taxcr As String = ""
        Public Property taxon_net As String = ""
        Public Property SVN_TAXSPLIT1 As String = ""
        Public Property SVN_TAXSPLIT2 As String = ""
        Public Property SVN_TAXSPLITPER As Double
        Public Property SVN_TAXSPLIT1CH As String = ""
        Public Property SVN_TAXSPLIT2CH As String = ""
        Public Property SVN_TAXSPLIT1CR As String = ""
        Public Property SVN_TAXSPLIT2CR As String = ""
    End Class

    ''' <summary>A nurse station's parameters.</summary>
    Public Class NurseStationDto
        Public Property BlockBillAfterverify As Boolean
    End Class

    Public Class InsuranceDto
        Public Property InsuranceName As String = ""
    End Class

    ''' <summary>What a user may do on a screen.</summary>
    Public Class UserRightsDto
        Public Property Add As Boolean
        Public Property Edit As Boolean
    End Class

    Public Class HospitalDto
        Public Property HospitalCode As String = ""
        Public Property HospitalDecimal As Integer
    End Class

    ''' <summary>Selection of a retrieve; an empty one selects all.</summary>
    Public Class Criteria
    End Class

End Namespace
