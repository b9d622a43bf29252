' Declares an outcome enumeration with four values, numbered from zero.
Namespace TaskSchedulerManager
    Public Enum TaskChangeResult
        ''' <summary>
        ''' As value zero, Changed is also what an unassigned variable holds.
        ''' </summary>
        Changed
        NotFound
        AccessDenied
        Failed
    End Enum
End Namespace
