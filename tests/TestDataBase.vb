Imports Dsr.DB

''' <summary>A new database from the shipped schema for a test, and rows written as the program writes them.</summary>
Friend Module TestDataBase

    ''' <summary>Creates tests/tmp/…/name.dat with DataBase.CreateNewDataBase; the program then works on it.</summary>
    Friend Function Create(ByVal name As String) As String
        Dim path As String = IO.Path.Combine(MySetting.ApplicationFolder, name & ".dat")
        Assert.True(DataBase.CreateNewDataBase(path))
        Return path
    End Function

    ''' <summary>Inserts one row: column, value, column, value, …</summary>
    Friend Sub Insert(ByVal table As String, ParamArray ByVal columnsAndValues() As Object)
        Dim values As New Dictionary(Of String, Object)
        For i As Integer = 0 To columnsAndValues.Length - 1 Step 2
            values(CStr(columnsAndValues(i))) = columnsAndValues(i + 1)
        Next
        Using ma As New MDBAssist(MDBAssist.OpenMode.Transaction)
            ma.InsertData(table, values, True, False)
            ma.Commit()
        End Using
    End Sub

    Friend Function Count(ByVal table As String) As Integer
        Using ma As New MDBAssist(MDBAssist.OpenMode.ReadOnly)
            Return CInt(ma.ExecuteScalar("SELECT COUNT(*) FROM " & table, Nothing, 0))
        End Using
    End Function

End Module
