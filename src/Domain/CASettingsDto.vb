Namespace Cylaza.Mediware.CAS.Domain

    ''' <summary>
    ''' The general settings of a casualty counter, and one pharmacy of the casualty pharmacy list.
    ''' </summary>
    Public Class CASettingsDto
        Public Property PhOuCode As String
        Public Property PhCnCode As String
        Public Property NsCode As String
        Public Property OuCode As String
        Public Property BCnCode As String
        Public Property BOuCode As String
        Public Property AOuCode As String
        Public Property ProcPendMin As Integer
        Public Property MedReqToPhOuCode As String
        Public Property QUCKRSLTAUTOVERIFCATION As String
        Public Property SHOWPROCEDURERATE As String
        Public Property RequiredMultiPharmReq As String
        Public Property HideColumsInAssesment As String
        Public Property PharmacyCode As String
    End Class

End Namespace
