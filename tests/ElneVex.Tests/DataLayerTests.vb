Imports System.Data.SqlTypes
Imports ElneVex

Public Class DataLayerTests
    Public Sub New()
        TestDb.Init()
    End Sub

    <Fact>
    Public Sub Dal_class_writes_reads_changes_and_deletes_its_row()
        Dim a As New edokadb.clsAnreden
        a.iNrard00 = New SqlInt32(9901) : a.sCaprs00 = New SqlString("Frau")
        Assert.True(a.Insert())
        Assert.Equal("Frau", CStr(a.SelectOne().Rows(0)("caprs00")))
        a.sCaprs00 = New SqlString("Herr Dr.")
        Assert.True(a.Update())
        Assert.Equal("Herr Dr.", CStr(TestDb.Scalar("select caprs00 from anreden where nrard00 = @p0", 9901)))
        Assert.True(a.Delete())
        Assert.Equal(0, a.SelectOne().Rows.Count)
    End Sub

    <Fact>
    Public Sub Procedure_error_reaches_the_caller_as_the_dal_exception()
        Dim a As New edokadb.clsAnreden
        a.iNrard00 = New SqlInt32(9902) : a.sCaprs00 = New SqlString("x")
        a.Insert()
        Try
            Dim ex = Assert.ThrowsAny(Of Exception)(Sub() a.Insert())
            Assert.Equal("clsAnreden::Insert::Error occured.", ex.Message)
            Assert.IsType(Of SqlException)(ex.InnerException)
        Finally
            a.Delete()
        End Try
    End Sub

    <Fact>
    Public Sub Document_file_is_stored_as_blob_and_written_back()
        Dim src As String = IO.Path.GetTempFileName(), back As String = IO.Path.GetTempFileName()
        Dim bytes(70000) As Byte
        For i As Integer = 0 To bytes.Length - 1 : bytes(i) = CByte(i Mod 251) : Next
        IO.File.WriteAllBytes(src, bytes)
        Dim dm As New DocMgmt
        Assert.True(dm.Save_To_DB("TESTDOK0000000000001", src))
        bytes(5) = 7 : IO.File.WriteAllBytes(src, bytes)
        Assert.True(dm.Save_To_DB("TESTDOK0000000000001", src))
        IO.File.Delete(back)
        Assert.True(dm.Get_From_DB("TESTDOK0000000000001", back))
        Assert.Equal(bytes, IO.File.ReadAllBytes(back))
    End Sub
End Class
