''' <summary>
''' Composes the application's data paths as chained read-only properties: each file path builds on
''' a folder property, which builds on the Database folder under the application directory, so
''' changing one base moves everything beneath it. Values are recomputed on each read.
''' </summary>
Module FilePathManager

    ' Base directory paths
    Public ReadOnly Property DatabaseDirectory As String
        Get
            Return $"{My.Application.Info.DirectoryPath}/Database"
        End Get
    End Property

    Public ReadOnly Property HotColdDirectory As String
        Get
            Return $"{DatabaseDirectory}/HotCold"
        End Get
    End Property

    Public ReadOnly Property FiltersDirectory As String
        Get
            Return $"{DatabaseDirectory}/Filters"
        End Get
    End Property

    ' File paths
    Public ReadOnly Property ChkStateHCNFile As String
        Get
            Return $"{HotColdDirectory}/chkStateHCN.txt"
        End Get
    End Property

    Public ReadOnly Property SmartListTestFile As String
        Get
            Return $"{FiltersDirectory}/Smart_List--(Test).txt"
        End Get
    End Property

End Module
