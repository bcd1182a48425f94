Namespace CAS.Core

    ''' <summary>The blood bank parameters of one hospital, as the parameter settings screen edits them.</summary>
    Public Class BloodBankParamSetingDTO
        ''' <summary>
        ''' Each member except DefaultBBCounter is read and written by name through BloodBankBLL's
        ''' ParameterFields, so its name must stay spelled as its bb_parameter column is. A stored
        ''' NULL becomes Nothing, which leaves a Decimal member at 0.
        ''' </summary>
        Public Property SBPLowerLimit As Decimal
        Public Property SBPUpperLimit As Decimal
        Public Property DBPLowerLimit As Decimal
        Public Property DBPUpperLimit As Decimal
        Public Property PositveExpiryDays As Decimal
        Public Property NegativeExpiryDays As Decimal
        Public Property Temprature As Decimal
        Public Property HaemoLower As Decimal
        Public Property HaemoUpper As Decimal
        Public Property MaleWeigthAbove55 As Decimal
        Public Property MaleWeigthBetwee45and55 As Decimal
        Public Property FemaleWeigthAbove45 As Decimal
        Public Property MinAge As Decimal
        Public Property MaxAge As Decimal
        Public Property MinWeight As Decimal
        ''' <summary>
        ''' Keeps "" only where the hospital has no bb_parameter row; a stored NULL sets it to
        ''' Nothing.
        ''' </summary>
        Public Property DefaultBledType As String = ""
        Public Property ComponentIssueAsService As String
        Public Property DetailedTranfuseEnable As String
        Public Property ShowOnluMarkedTechi As String
        Public Property MultiTransEnable As String
        Public Property Infectionstypes As String
        ''' <summary>
        ''' Filled from bb_hospital_outlet, not bb_parameter, and saved as the hospital's own
        ''' mapping only where HsptlOutlts is Nothing.
        ''' </summary>
        Public Property DefaultBBCounter As String
        Public Property BagGenerationType As String
        ''' <summary>
        ''' On save, the string "Null" in this member and the next two is stored as NULL.
        ''' </summary>
        Public Property Opcncode As String
        Public Property Ptcode As String
        Public Property Otpindonorreg As String
        ''' <summary>The hospital-to-outlet mappings of a central hospital; Nothing for any other.</summary>
        Public Property HsptlOutlts As List(Of HsptlOutltDto)
    End Class

End Namespace
