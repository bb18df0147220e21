' Student search and reporting for the control: students can be found by a code fragment, by the
' courses of the chosen level, or by a date range, and the visible grid can be exported to Excel.
' Each search shares one sequence: Criterios_Iniciales, then a WHERE clause appended to the shared
' query builder, then " AND ", Criterios_Adicionales and Visualizar_DatosAlumno. Keeping that
' order matters because each step appends to the same query text. Smaller helpers copy codes to
' the clipboard, bind combo boxes to query results and read nullable fields.
Imports System.Text
Imports Janus.Windows.GridEX
Imports Janus.Windows.GridEX.EditControls
Imports Janus.Windows.CalendarCombo
Imports System.ComponentModel.Design
Imports System.ComponentModel.Component
Imports System.Windows.Forms

Partial Public Class UC_SearchStudent
    Inherits System.Windows.Forms.UserControl

    Public Delegate Sub ClickGridEXEventHandler()

    Private Sub Txt_SearchCodDB_KeyPress(ByVal sender As System.Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles Txt_SearchCodDB.KeyPress
        ' Only the Enter key starts the search, so typing alone does not query the database.
        If e.KeyChar = ControlChars.Cr Then
            Buscar_CodBELVENOR(Me.Txt_SearchCodDB.Text)
        End If
    End Sub

    Private Sub Btn_CodBELVENOR_Click(ByVal sender As System.Object, ByVal e As Janus.Windows.Ribbon.CommandEventArgs) Handles Btn_CodBELVENOR.Click
        Buscar_CodBELVENOR(Me.Txt_SearchCodDB.Text)
    End Sub

    Public Sub Buscar_CodBELVENOR(ByVal CodDB As String)
        Criterios_Iniciales()
        ' The pattern has % on both sides, so the code matches anywhere in the stored value.
        ' Single quotes are doubled, so O'Neil is sent as 'O''Neil' and stays inside the SQL
        ' string literal.
        query.Append("WHERE (DatosAlumno.CodBELVENOR LIKE '%" & Replace(CodDB, "'", "''") & "%' ")
        query.Append(" AND ")
        Criterios_Adicionales()
        Visualizar_DatosAlumno()
    End Sub

    Sub Buscar_AlumnosNivel()

        ' Level changes are ignored while the form is loading or when nothing is selected, which
        ' avoids a query for a half-built form.
        If Me.Cmb_Nivel.SelectedIndex > -1 And FormLoading = False Then

            Dim queryCursos As New Text.StringBuilder("Hola", 20)
            ' The builder is emptied before use, so the SELECT is the first text in the query.
            queryCursos.Remove(0, queryCursos.Length)
            queryCursos.Append("SELECT ID,Curso From DetalleCurso ")
            queryCursos.Append(" WHERE active='1' AND IDNivel='" & Replace(Convert.ToString(Me.Cmb_Nivel.SelectedValue), "'", "''") & "' ORDER BY ID ASC")
            ' The course list goes into the shared DS_DetalleCurso field, and the loop below reads
            ' it.
            DS_DetalleCurso = ExecuteQueryDS(queryCursos.ToString)
            ' A level with no active course has no students to search; the grid keeps its results.
            If DS_DetalleCurso.Tables("Tabla").Rows.Count = 0 Then Exit Sub

            Criterios_Iniciales()

            Dim i As Int16

            query.Append("WHERE ( ")
            ' The first course opens the list without OR and the others are joined with OR. Three
            ' courses give (CURSO='a' OR CURSO='b' OR CURSO='c' ).
            query.Append(" (DatosAlumno.CURSO='" & Replace(Convert.ToString(DS_DetalleCurso.Tables("Tabla").Rows(0)("Curso")), "'", "''") & "'")
            ' The loop starts at 1 because row 0 was written above without OR.
            For i = 1 To DS_DetalleCurso.Tables("Tabla").Rows.Count - 1
                query.Append(" OR DatosAlumno.CURSO='" & Replace(Convert.ToString(DS_DetalleCurso.Tables("Tabla").Rows(i)("Curso")), "'", "''") & "'")
            Next
            query.Append(" ) ")
            query.Append(" AND ")
            Criterios_Adicionales()
            Visualizar_DatosAlumno()

        End If

    End Sub

    Private Sub Btn_CopyCodDB_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Btn_CopyCodDB.Click
        System.Windows.Forms.Clipboard.Clear()
        ' SetText refuses empty text, so an empty box leaves the clipboard cleared.
        If Txt_CODDB.Text <> "" Then System.Windows.Forms.Clipboard.SetText(Txt_CODDB.Text)
    End Sub

    Private Sub Btn_CopyCodBanco_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Btn_CopyCodBanco.Click
        System.Windows.Forms.Clipboard.Clear()
        If Txt_CodBanco.Text <> "" Then System.Windows.Forms.Clipboard.SetText(Txt_CodBanco.Text)
    End Sub

    Private Sub Btn_ReportXLS_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Btn_ReportXLS.Click

        Dim oXL As Object
        ' Excel is reached through late binding, so its members are only resolved at run time.
        oXL = CreateObject("Excel.Application")
        oXL.Workbooks.add()

        Dim col As Integer = 1

        For Each tabla As GridEXTable In GridEX1.Tables
            For Each column As GridEXColumn In tabla.Columns
                column.EditType = EditType.NoEdit
                ' The header pass and the data pass below use the same test, which keeps each
                ' caption above its own data. Hidden columns and the SEL column are left out.
                If column.Visible = True And column.DataMember <> "SEL" Then
                    oXL.Worksheets(1).cells(1, col).value = column.Caption
                    col = col + 1
                End If
            Next
        Next

        Dim row As Integer = 0

        col = 1

        For Each tabla As GridEXTable In GridEX1.Tables
            For Each column As GridEXColumn In tabla.Columns
                column.EditType = EditType.NoEdit
                If column.Visible = True And column.DataMember <> "SEL" Then
                    row = 0
                    ' Sheet row r holds grid row r-2, because row 1 has the headers. Three grid
                    ' rows fill sheet rows 2 to 4. Setting GridEX1.Row moves the current row,
                    ' which is the row GetValue reads.
                    For r = 2 To GridEX1.RowCount + 1
                        GridEX1.Row = row
                        oXL.Worksheets(1).cells(r, col).value = GridEX1.GetValue(column.DataMember)
                        row = row + 1
                    Next
                    col = col + 1
                End If
            Next
        Next


        ' Excel is only shown after every cell has been written.
        oXL.Visible = True

    End Sub

    Private Sub Btn_Fecha_Click(ByVal sender As System.Object, ByVal e As Janus.Windows.Ribbon.CommandEventArgs) Handles Btn_Fecha.Click
        BuscarPorFecha()
    End Sub

    Private Sub BuscarPorFecha()
        Criterios_Iniciales()
        If Cmb_TipoFecha.SelectedIndex = 0 Then
            ' Both bounds are inclusive and are sent as day/month/year text, so the comparison
            ' depends on how the database reads that format.
            query.Append("WHERE (DatosAlumno.fechainscripcion >= '" & DTP_Desde.Value.ToString("dd/MM/yyyy") & "' AND DatosAlumno.fechainscripcion <= '" & DTP_Hasta.Value.ToString("dd/MM/yyyy") & "'")
        End If
        If Cmb_TipoFecha.SelectedIndex = 1 Then
            query.Append("WHERE (DatosAlumno.fechanac >= '" & DTP_Desde.Value.ToString("dd/MM/yyyy") & "' AND DatosAlumno.fechanac <= '" & DTP_Hasta.Value.ToString("dd/MM/yyyy") & "'")
        End If
        query.Append(" AND ")
        Criterios_Adicionales()
        Visualizar_DatosAlumno()
    End Sub

    Private Sub LlenarCombo(ByVal Cmb As Object, ByVal DS_Cmb As System.Data.DataSet, ByVal query As String, ByVal ID As String, ByVal Display As String, ByVal CmbSelectIndex As Int32)

        ' DS_Cmb is passed ByVal, so the caller's variable is not changed. The combo keeps the new
        ' table through its DataSource.
        DS_Cmb = ExecuteQueryDS(query)

        Cmb.Text = ""
        Cmb.DataSource = DS_Cmb.Tables("Tabla")
        Cmb.DisplayMember = Display
        Cmb.ValueMember = ID
        ' Passing -1 leaves the selection as the data binding sets it.
        If CmbSelectIndex <> -1 Then
            Cmb.SelectedIndex = CmbSelectIndex
        End If

    End Sub

    Private Function DatoIsNull(ByVal DS As System.Data.DataSet, ByVal Campo As String, ByVal ValDefault As String)

        ' Only the first row of "Tabla" is read, so the data set must have at least one row. A
        ' DBNull field returns ValDefault in place of the value.
        If IsDBNull(DS.Tables("Tabla").Rows(0)(Campo)) Then
            Return ValDefault
        Else
            Return DS.Tables("Tabla").Rows(0)(Campo)
        End If

    End Function

    Private Sub LlenarFaltas()

    End Sub

    Private Sub Btn_GuardarColumnas_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Btn_GuardarColumnas.Click


    End Sub

End Class
