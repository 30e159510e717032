''' <summary>
''' Holds the enumerations other code uses to pick categories, database versions, sort direction,
''' report scope, report files and report field sets, plus a shared debug-print method.
''' </summary>
Public Class Utilities

#Region " Enums "

    ''' <summary>
    ''' Members without an explicit value count up from the one before them, so Training is 1 and
    ''' TrainingStatus is 4.
    ''' </summary>
    Enum CatagoryType
        Employee = 0
        Training
        Role
        TrainingEvent
        TrainingStatus
    End Enum

    Public Enum DbVersionType
        None = 0
        TM2
        TM3
        TM4
    End Enum

    Enum SortingType
        Asc = 0
        Desc
    End Enum

    Enum ReportType
        CurrentRecord = 0
        CurrentView
        All
    End Enum

    Public Enum ReportFilename
        EmployeeDetails = 0
        TrainingDetails
        RoleDetails
        TrainingEventDetails
        ListOfDetailedReport
        TrainingStatusExpiration
    End Enum

    Enum ReportFieldTypes
        EmployeeMainReport = 0
        EmployeeTrainingSubReport
        EmployeeRoleSubReport
        TrainingMainReport
        TrainingEmployeeSubReport
        TrainingRoleSubReport
        RoleMainReport
        RoleEmployeeSubReport
        RoleTrainingSubReport
        TrainingEventMainReport
        TrainingEventEmployeeSubReport
        TrainingStatusMainReport
    End Enum

#End Region

#Region " Shared Methods "

    Shared Sub DBugPrint(ByVal msg As String)
    End Sub

#End Region

End Class
