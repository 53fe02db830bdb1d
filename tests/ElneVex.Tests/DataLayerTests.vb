Imports System.Data.SqlTypes
Imports ElneVex

Public Class DataLayerTests
    ''' <summary>
    ''' Each test instance initialises the test database before use.
    ''' </summary>
    Public Sub New()
        TestDb.Init()
    End Sub

    <Fact>
    Public Sub Dal_class_writes_reads_changes_and_deletes_its_row()
        Dim f As New edokadb.clsEDEX_Favoriten
        ' Fields take SqlTypes values, so a value can also be SQL null.
        f.sBezeichnung = New SqlString("Briefe") : f.iParentid = New SqlInt32(0) : f.iMitarbeiternr = New SqlInt32(1)
        f.bAktiv = New SqlBoolean(True)
        Assert.True(f.Insert())
        Dim nr As Integer = f.iNreintrag.Value
        Assert.Equal("Briefe", CStr(f.SelectOne().Rows(0)("bezeichnung")))
        f.sBezeichnung = New SqlString("Verträge")
        Assert.True(f.Update())
        Assert.Equal("Verträge", CStr(TestDb.Scalar("select bezeichnung from edex_favoriten where nreintrag = @p0", nr)))
        Assert.True(f.Delete())
        ' After Delete, SelectOne must find no row for the key.
        Assert.Equal(0, f.SelectOne().Rows.Count)
    End Sub

    <Fact>
    Public Sub Procedure_error_reaches_the_caller_as_the_dal_exception()
        ' Any leftover row for partner 990001 is cleared, so the first Insert succeeds and only
        ' the second hits the duplicate key.
        TestDb.Scalar("delete from edoka_adressen where nrpar00 = @p0", 990001)
        Dim a As New edokadb.clsEdoka_adressen
        a.iNrpar00 = New SqlInt32(990001) : a.sAdresszeile1 = New SqlString("Muster AG")
        Assert.True(a.Insert())
        Dim ex = Assert.ThrowsAny(Of Exception)(Sub() a.Insert())
        ' The outer message names class and method. The SqlException that caused it is kept as
        ' InnerException.
        Assert.Equal("clsEdoka_adressen::Insert::Error occured.", ex.Message)
        Assert.Contains("Duplicate", Assert.IsType(Of SqlException)(ex.InnerException).Message)
    End Sub

    <Fact>
    Public Sub Document_file_is_stored_as_blob_and_written_back()
        Dim src As String = IO.Path.GetTempFileName(), back As String = IO.Path.GetTempFileName()
        ' bytes(70000) holds 70001 bytes, since VB gives the upper bound. i Mod 251 fills them
        ' with values 0 to 250.
        Dim bytes(70000) As Byte
        For i As Integer = 0 To bytes.Length - 1 : bytes(i) = CByte(i Mod 251) : Next
        IO.File.WriteAllBytes(src, bytes)
        Dim dm As New DocMgmt
        Assert.True(dm.Save_To_DB("TESTDOK0000000000001", src))
        ' Saving again under the same id after changing byte 5 must replace the stored content,
        ' because the read-back has to match the changed array.
        bytes(5) = 7 : IO.File.WriteAllBytes(src, bytes)
        Assert.True(dm.Save_To_DB("TESTDOK0000000000001", src))
        ' The temp file is deleted so that Get_From_DB has to create it.
        IO.File.Delete(back)
        Assert.True(dm.Get_From_DB("TESTDOK0000000000001", back))
        Assert.Equal(bytes, IO.File.ReadAllBytes(back))
    End Sub

    <Fact>
    Public Sub Document_written_back_over_a_longer_file_keeps_only_its_own_bytes()
        Dim src As String = IO.Path.GetTempFileName(), back As String = IO.Path.GetTempFileName()
        IO.File.WriteAllBytes(src, New Byte() {1, 2, 3})
        ' The target already holds six bytes. Reading back three must leave exactly three, so
        ' Get_From_DB has to truncate the file rather than overwrite its start.
        IO.File.WriteAllBytes(back, New Byte() {9, 9, 9, 9, 9, 9})
        Dim dm As New DocMgmt
        Assert.True(dm.Save_To_DB("TESTDOK0000000000002", src))
        Assert.True(dm.Get_From_DB("TESTDOK0000000000002", back))
        Assert.Equal(New Byte() {1, 2, 3}, IO.File.ReadAllBytes(back))
    End Sub
End Class
