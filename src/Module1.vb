' Holds the session's shared state and the helper routines that read and write a SQL Server
' database and an Access file. Every SQL helper first calls DefineStrConexion, so changes to the
' server, user, password or database fields take effect on the next call. Cargar_Registros loads a
' grid's rows through the shared objDataAdapter, and Ejecutar_Proceso and Actualizar later write
' edits back through that same adapter. An update therefore needs a preceding load, and it goes to
' whichever query was loaded last. Errors in the SQL helpers are shown in a message box, not
' raised.
Imports System.IO
Imports System.Data.SqlClient
Imports System.Data.OleDb

Module Module1
#Region "MODULES AND DECLARATIONS OF THE SESSION APPLICATION"
    Public CodUEELPZ_SESION As String
    Public IDUUEE As Integer
    Public NAME_UE, FILE_UE As String
    Public IDSERVER As Integer
    Public SERVER_NAME As String = "(local)"
    Public SERVER_USR As String = "sa"
    Public SERVER_PASS As String = "YOUR_SQL_PASSWORD"
    Public IDGESTIONDB As Integer
    Public DATA_BASE As String = "UEEDB_2017"
    ''' <summary>
    ''' Built once at module start from the defaults above; later edits to those fields reach it
    ''' only through DefineStrConexion.
    ''' </summary>
    Public strConexion As String = "server=" & SERVER_NAME & ";uid=" & SERVER_USR & ";password=" & SERVER_PASS & ";database=" & DATA_BASE

    Public DirSISBADI As String
    Public Counter As Integer
    Public ActiveDirectory As String
    Public query As String

    ''' <summary>
    ''' These three objects are shared by every helper and replaced on each call. objDataAdapter
    ''' keeps the adapter from the latest Cargar_Registros, and Actualizar depends on that.
    ''' </summary>
    Public objConnection As New SqlConnection
    Public objCommand As New SqlCommand
    Public objDataAdapter As New SqlDataAdapter

    Public IDNivel As Integer


    Public NameReview As String
    Public Asignatura, NameAsignatura As String  '----CON DECLARACION DE ESTE VARIABLE
    Public MateriaActiva As Boolean '----CON DECLARACION DE ESTE VARIABLE

    Public connACCESS As OleDbConnection
    Public path_BD As String
    Public ConnectionStringACCESS As String

    Public DSOledb_DatosServer As System.Data.DataSet
    Public DSOledb_Datos As System.Data.DataSet

    ''' <summary>
    ''' A bound of 2 gives indices 0 to 2, so each array holds three elements.
    ''' </summary>
    Public IDSUUEE(2) As Integer
    Public IDSGESTIONDB(2) As Integer
    Public IDSSERVER(2) As Integer
#End Region

#Region "MODULES OF FUNCTIONAL OF DATA BASES"


    Sub DefineStrConexion()
        strConexion = "server=" & SERVER_NAME & ";uid=" & SERVER_USR & ";password=" & SERVER_PASS & ";database=" & DATA_BASE
    End Sub

    ''' <summary>
    ''' Runs a statement that returns no rows on a new connection. A failure shows the full
    ''' exception text and is not passed to the caller.
    ''' </summary>
    Sub ExecuteQuery(ByVal strSQL As String)
        Try
            DefineStrConexion()

            objConnection = New SqlConnection(strConexion)
            objConnection.Open()
            objCommand = New SqlCommand(strSQL, objConnection)
            objCommand.ExecuteNonQuery()
            objCommand = Nothing
            objConnection.Close()
            objConnection = Nothing


        Catch ex As Exception
            MsgBox(ex.ToString)
        Finally
            ' After an error the connection is still open; after success it is already Nothing.
            If objConnection IsNot Nothing Then objConnection.Close()
        End Try
    End Sub

    ''' <summary>
    ''' On failure the returned DataSet is empty rather than Nothing, so it has no "Tabla" table.
    ''' </summary>
    Function ExecuteQueryDS(ByVal strSQL As String) As DataSet
        Dim ds As New DataSet
        Try
            DefineStrConexion()

            objConnection = New SqlConnection(strConexion)
            objConnection.Open()
            objCommand = New SqlCommand(strSQL, objConnection)
            objDataAdapter = New SqlDataAdapter(objCommand)
            objDataAdapter.Fill(ds, "Tabla")
            objDataAdapter = Nothing
            objCommand = Nothing
            objConnection.Close()
            objConnection = Nothing


        Catch ex As Exception
            MsgBox(ex.ToString)
        Finally
            If objConnection IsNot Nothing Then objConnection.Close()
        End Try
        Return ds
    End Function

    ''' <summary>
    ''' Saves only when bEdit is set and the user answers Yes. False skips reloading because the
    ''' form is closing.
    ''' </summary>
    Sub FormClosing(ByVal bs As BindingSource, ByVal strSQL As String, ByVal dv As DataGridView, ByRef bEdit As Boolean)
        If bEdit Then
            If MsgBox("Guardar cambios ?", MsgBoxStyle.YesNo, "SISBADI GUARDAR") = MsgBoxResult.Yes Then
                Actualizar(bs, strSQL, dv, False)
            End If
        End If
    End Sub


    ''' <summary>
    ''' The SqlCommandBuilder derives the insert, update and delete commands from the SELECT. It
    ''' stays attached to objDataAdapter so that Actualizar can write changes back.
    ''' </summary>
    Sub Cargar_Registros(ByVal sql As String, ByRef BindingSource As BindingSource, ByVal dv As DataGridView, Optional ByRef bEdit As Boolean = False)
        Try
            DefineStrConexion()
            objDataAdapter = New SqlDataAdapter(sql, strConexion)
            Dim cb As New SqlCommandBuilder(objDataAdapter)
            Dim dt As New DataTable

            objDataAdapter.Fill(dt)

            BindingSource.DataSource = dt
            If Not dv Is Nothing Then
                With dv
                    .Refresh()
                    ' With no rows the position is -1, which the grid refuses.
                    If BindingSource.Position > -1 Then .FirstDisplayedScrollingRowIndex = BindingSource.Position
                End With
            End If
            ' Clears the edit flag only after a successful load; after an exception it keeps its
            ' value.
            bEdit = False

        Catch ex As SqlException
            MsgBox(ex.Message.ToString)
        Catch exg As Exception
            MsgBox(exg.Message.ToString)
        End Try
    End Sub

    ''' <summary>
    ''' The bEdit value is handed to Actualizar as its reload flag, so True reloads the grid after
    ''' saving.
    ''' </summary>
    Sub Ejecutar_Proceso(ByRef bs As BindingSource, ByVal Proceso As String, ByVal strSQL As String, ByRef dv As DataGridView, ByVal bEdit As Boolean)
        Select Case Proceso
            Case "MoveFirst"
                bs.MoveFirst()
            Case "MovePrevious"
                bs.MovePrevious()
            Case "MoveNext"
                bs.MoveNext()
            Case "MoveLast"
                bs.MoveLast()
            Case "AddNew"
                bs.AddNew()
            Case "Delete"
                ' RemoveCurrent would throw with no current row. The removal only marks the
                ' DataTable row as deleted, and Actualizar then sends the delete to the database.
                If Not bs.Current Is Nothing Then
                    bs.RemoveCurrent()
                    Actualizar(bs, strSQL, dv, bEdit)
                Else
                    MsgBox("No hay un registro actual para eliminar", MsgBoxStyle.OkOnly + MsgBoxStyle.Exclamation, "Eliminar")
                End If
            Case "Update"
                Actualizar(bs, strSQL, dv, bEdit)
            Case Else
                MsgBox("Ningun proceso seleccionado", MsgBoxStyle.OkOnly + MsgBoxStyle.Critical)
        End Select

    End Sub

    ''' <summary>
    ''' Not wrapped in Try, so an exception from Update reaches the caller. The reload re-queries
    ''' strSQL and resets the grid's scroll to the current position.
    ''' </summary>
    Private Sub Actualizar(ByRef bs As BindingSource, ByVal strSQL As String, ByVal dv As DataGridView, Optional ByVal bCargar As Boolean = True)
        If Not bs.DataSource Is Nothing Then
            objDataAdapter.Update(CType(bs.DataSource, DataTable))
            If bCargar Then
                Cargar_Registros(strSQL, bs, dv, True)
            End If
        End If
    End Sub



    ''' <summary>
    ''' Walks upward from the executable's folder. For C:\App\bin\Debug\x.exe it checks the
    ''' subfolders of Debug, then bin, App and C:\. It returns the first folder whose name matches,
    ''' or "" when none does.
    ''' </summary>
    Function GetDirectory(ByVal NameFile As String) As String
        Dim Nivel As DirectoryInfo = New DirectoryInfo(System.Windows.Forms.Application.ExecutablePath).Parent
        While Not Nivel Is Nothing
            Dim dirNivel() As DirectoryInfo = Nivel.GetDirectories()
            For Each dirNext As DirectoryInfo In dirNivel
                If dirNext.Name = NameFile Then
                    Return dirNext.FullName
                End If
            Next
            Nivel = Nivel.Parent
        End While
        Return ""
    End Function

#End Region

#Region "MODULES OF FUNCTIONAL OF DATA BASES OLEDB ACCESS"


    ''' <summary>
    ''' Tries the Access file on D: first. Any exception, including one caused by the query itself,
    ''' triggers one retry on C:.
    ''' </summary>
    Function SelectOleDbSrvRows(ByVal query As String) As DataSet
        Dim ds As New DataSet
        Try

            DirSISBADI = "D:\SISBADI\"
            path_BD = "D:\SISBADI\sisbadiuser.mdb"
            ConnectionStringACCESS = "Provider=Microsoft.Jet.OLEDB.4.0;Data Source=" & path_BD & ";User Id=admin;JET OLEDB:DATABASE PASSWORD=YOUR_ACCESS_PASSWORD"

            Dim SaveConnACCESS As OleDbConnection = New OleDbConnection(ConnectionStringACCESS)

            Dim AdapterOle As New OleDbDataAdapter
            AdapterOle.SelectCommand = New OleDbCommand(query, SaveConnACCESS)
            ' Fill opens and closes the connection itself when it starts closed.
            AdapterOle.Fill(ds)

            SelectOleDbSrvRows = ds

        Catch ex As Exception

            ' DirSISBADI and path_BD are left pointing at whichever drive was used last. This
            ' second attempt has no handler, so its failure propagates to the caller.
            DirSISBADI = "C:\SISBADI\"
            path_BD = "C:\SISBADI\sisbadiuser.mdb"
            ConnectionStringACCESS = "Provider=Microsoft.Jet.OLEDB.4.0;Data Source=" & path_BD & ";User Id=admin;JET OLEDB:DATABASE PASSWORD=YOUR_ACCESS_PASSWORD"

            Dim SaveConnACCESS As OleDbConnection = New OleDbConnection(ConnectionStringACCESS)

            Dim AdapterOle As New OleDbDataAdapter
            AdapterOle.SelectCommand = New OleDbCommand(query, SaveConnACCESS)
            AdapterOle.Fill(ds)

            SelectOleDbSrvRows = ds

        End Try
    End Function

#End Region


End Module
