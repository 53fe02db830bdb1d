' Stores two files and the name of a file to run in the first row of table edokaupdate, and
' recreates them on disk. Save_To_DB writes the bytes of both files and the name into that row.
' Get_From_DB reads the row back, rewrites both files and keeps column 2 in FileToRun, while
' PrepareUpdate calls it with fixed file names. Both methods use columns 0, 1 and 2 by position,
' so they must agree on column order.
Imports EDOKALib.BusinessFacade
Imports EDOKALib.Common
Imports System.Data
Imports System.Data.SqlClient
Imports UtilityLibrary.Dataaccess
Imports UtilityLibrary.Common

Public Class EdokaUpd
    Public Function Save_To_DB(ByVal filename1 As String, ByVal filename2 As String, ByVal filetorun As String) As Object
        Dim DBConnection As New SqlClient.SqlConnection
        Dim DBAdapter As New SqlClient.SqlDataAdapter("select * from edokaupdate", DBConnection)
        Dim CMDBuilder As SqlCommandBuilder = New SqlCommandBuilder(DBAdapter)
        Dim Daten As New DataSet
        Dim fs1 As IO.FileStream
        Dim fs2 As IO.FileStream
        ' Both files are read before the Try, so a missing file throws to the caller instead of
        ' showing the message.
        fs1 = New IO.FileStream(filename1, IO.FileMode.Open, IO.FileAccess.Read)
        ' VB upper bounds are inclusive, so a 10-byte file gives an 11-element array whose last
        ' byte stays 0. Get_From_DB writes back only UBound (10) bytes, which restores the 10
        ' original ones.
        Dim Bytes1(fs1.Length) As Byte
        fs1.Read(Bytes1, 0, fs1.Length)
        fs1.Close()
        fs2 = New IO.FileStream(filename2, IO.FileMode.Open, IO.FileAccess.Read)
        Dim Bytes2(fs2.Length) As Byte
        fs2.Read(Bytes2, 0, fs2.Length)
        fs2.Close()
        Dim dbRow As DataRow
        Try
            DBConnection.ConnectionString = sConnectionString
            DBConnection.Open()
            DBAdapter.Fill(Daten, "edokaupdate")
            ' Only row 0 is changed, so the table must already hold a row. An empty table throws
            ' here and the method returns False after the message. The SqlCommandBuilder supplies
            ' the UPDATE that Update sends.
            dbRow = Daten.Tables(0).Rows(0)
            dbRow.Item(0) = Bytes1
            dbRow.Item(1) = Bytes2
            dbRow.Item(2) = filetorun
            DBAdapter.Update(Daten, "edokaupdate")

        Catch ex As Exception
            MsgBox("Automatischer Update von EDOKA kann nicht ausgeführt werden." + ControlChars.NewLine + ex.Message)
            Save_To_DB = False
            DBConnection.Close()
            Exit Function
        End Try
        fs1 = Nothing
        fs2 = Nothing
        CMDBuilder = Nothing
        Daten = Nothing
        DBAdapter = Nothing
        DBConnection.Close()
        DBConnection = Nothing
        Save_To_DB = True
    End Function
    Public Property File1() As String
        Set(ByVal Value As String)
            m_file1 = Value
        End Set
        Get
            File1 = m_file1
        End Get
    End Property
    Private m_file1 As String
    Private m_file2Wert As String
    Public Property m_file2 As String
        Set(ByVal Value As String)
            m_file2Wert = Value
        End Set
        Get
            m_file2 = m_file2Wert
        End Get
    End Property
    ''' <summary>
    ''' Returns the text in column 2 and also keeps it in FileToRun. On any failure it shows no
    ''' message, the result is False turned into the string "False", and a file may already be
    ''' written.
    ''' </summary>
    Public Function Get_From_DB(ByVal filename1 As String, ByVal filename2 As String, ByVal filetorun As String) As String
        Dim DBConnection As New SqlClient.SqlConnection
        Dim DBAdapter As New SqlClient.SqlDataAdapter("Select * From edokaupdate", DBConnection)
        Dim CMDBuilder As SqlCommandBuilder = New SqlCommandBuilder(DBAdapter)
        Dim Daten As New DataSet

        Dim dbRow As DataRow
        Dim lng1 As Long
        Dim lng2 As Long
        Get_From_DB = ""


        Try
            DBConnection.ConnectionString = sConnectionString
            DBConnection.Open()
            DBAdapter.Fill(Daten, "edokaupdate")
            dbRow = Daten.Tables(0).Rows(0)
            Dim ByteDaten1() As Byte
            Dim ByteDaten2() As Byte
            ByteDaten1 = dbRow(0)
            ByteDaten2 = dbRow(1)
            lng1 = UBound(ByteDaten1)
            lng2 = UBound(ByteDaten2)
            Dim fs1 As IO.FileStream
            Dim fs2 As IO.FileStream
            ' FileMode.Create overwrites an existing file. Writing UBound bytes drops the one
            ' extra element that Save_To_DB's array sizing adds.
            fs1 = New IO.FileStream(filename1, IO.FileMode.Create, IO.FileAccess.Write)
            fs1.Write(ByteDaten1, 0, lng1)
            fs1.Close()
            fs1 = Nothing
            fs2 = New IO.FileStream(filename2, IO.FileMode.Create, IO.FileAccess.Write)
            fs2.Write(ByteDaten2, 0, lng2)
            fs2.Close()
            fs2 = Nothing
            Me.FileToRun = dbRow(2)
            Get_From_DB = Me.FileToRun
        Catch ex As Exception
            Get_From_DB = False
            DBConnection.Close()
            Exit Function
        End Try
        DBConnection.Close()

    End Function
    ''' <summary>
    ''' Returns the FileToRun property rather than Get_From_DB's result. After a failed read, it
    ''' still holds its earlier value, which is Nothing on a new instance.
    ''' </summary>
    Public Function PrepareUpdate() As String
        Dim sFileToRun As String
        Get_From_DB(DivFnkt.Get_Filename("EdokaUpdate.dat", ""), DivFnkt.Get_Filename("UpdateEdoka.cmd", ""), sFileToRun)
        Return FileToRun

    End Function
    Private m_FileToRun As Object
    Public Property FileToRun As Object
        Get
            Return m_FileToRun
        End Get
        Set(ByVal Value As Object)
            m_FileToRun = Value
        End Set
    End Property


End Class
