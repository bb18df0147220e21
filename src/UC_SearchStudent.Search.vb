' Builds SQL search text for student records from the control's combo boxes and text boxes, runs
' it, and shows the rows in a Janus GridEX grid where clicks fill detail fields and keep a
' multi-row selection. Each search (by name, course, code type or all conditions) calls
' Criterios_Iniciales and appends its own WHERE opening to the shared query StringBuilder.
' Criterios_Adicionales then adds the filters, the closing parenthesis and GROUP BY, and
' Criterio_Orden adds ORDER BY. Visualizar_DatosAlumno then executes the text. The query builder,
' DS_DatosAlumno, the counters and VectorSelect are fields shared by these methods, so calls must
' follow that order. Properties expose the clicked code and course and the connection settings to
' the host.
Imports System.Windows.Forms
Imports System.Data
Imports System.Data.SqlClient
Imports System.EventArgs

Imports Janus.Windows.GridEX
Imports Janus.Windows.UI.Tab
Imports Janus.Windows.GridEX.EditControls
Imports Janus.Windows.Common
Imports Janus.Windows.Ribbon
Imports Janus.Windows.EditControls


Partial Public Class UC_SearchStudent
    Inherits System.Windows.Forms.UserControl

    ''' <summary>
    ''' Expects query to end just after "WHERE (" or after a search condition plus " AND ". It
    ''' appends the IDFuerza join condition first, so that trailing AND always has a right operand.
    ''' On every combo here, SelectedIndex 0 adds no filter.
    ''' </summary>
    Private Sub Criterios_Adicionales()
        query.Append(" " & "IDFuerza.IDFuerza=DatosAlumno.IDFuerza ")

        ' Index 1 keeps efectivo='1' and index 2 keeps '0'. The gender and both promotion combos
        ' follow the same 1/2 pattern with their own values.
        If Cmb_CondActivos.SelectedIndex = 1 Then query.Append(" " & "AND DatosAlumno.efectivo='1' ")
        If Cmb_CondActivos.SelectedIndex = 2 Then query.Append(" " & "AND DatosAlumno.efectivo='0' ")

        If Cmb_CondGenero.SelectedIndex = 1 Then query.Append(" " & "AND DatosAlumno.sexo='F' ")
        If Cmb_CondGenero.SelectedIndex = 2 Then query.Append(" " & "AND DatosAlumno.sexo='M' ")

        ' Indexes 1 and 2 split IDAntiguedad into two groups: codes 0, 5, 6, 7 versus codes 1 to
        ' 4. The second group is the same set Visualizar_DatosAlumno counts into NumNuevos.
        ' Indexes 3 to 7 each pick a single code.
        If Cmb_CondAntiguedad.SelectedIndex = 1 Then
            query.Append(" " & "AND (DatosAlumno.IDAntiguedad='0' OR DatosAlumno.IDAntiguedad='6' ")
            query.Append(" " & "OR DatosAlumno.IDAntiguedad='7' OR DatosAlumno.IDAntiguedad='5') ")
        End If
        If Cmb_CondAntiguedad.SelectedIndex = 2 Then
            query.Append(" " & "AND (DatosAlumno.IDAntiguedad='1' OR DatosAlumno.IDAntiguedad='2' OR")
            query.Append(" " & "DatosAlumno.IDAntiguedad='3' OR DatosAlumno.IDAntiguedad='4')")
        End If
        If Cmb_CondAntiguedad.SelectedIndex = 3 Then query.Append(" " & "AND DatosAlumno.IDAntiguedad='6' ")
        If Cmb_CondAntiguedad.SelectedIndex = 4 Then query.Append(" " & "AND DatosAlumno.IDAntiguedad='0' ")
        If Cmb_CondAntiguedad.SelectedIndex = 5 Then query.Append(" " & "AND DatosAlumno.IDAntiguedad='2' ")
        If Cmb_CondAntiguedad.SelectedIndex = 6 Then query.Append(" " & "AND DatosAlumno.IDAntiguedad='4' ")
        If Cmb_CondAntiguedad.SelectedIndex = 7 Then query.Append(" " & "AND DatosAlumno.IDAntiguedad='1' ")

        If Cmb_CondPromovidos.SelectedIndex = 1 Then query.Append("AND DatosAlumno.IDPromovidoANT='1' ")
        If Cmb_CondPromovidos.SelectedIndex = 2 Then query.Append("AND DatosAlumno.IDPromovidoANT='0' ")

        If Cmb_CondPromovidosAct.SelectedIndex = 1 Then query.Append("AND DatosAlumno.IDPromovidoACT='1' ")
        If Cmb_CondPromovidosAct.SelectedIndex = 2 Then query.Append("AND DatosAlumno.IDPromovidoACT='0' ")

        ' Single quotes in the combo text are doubled so they stay inside the SQL literal; for
        ' example O'Neil becomes 'O''Neil'.
        If Cmb_TipoPago.SelectedIndex > 0 Then query.Append("AND IDFuerza.Fuerza='" & Replace(Cmb_TipoPago.Text, "'", "''") & "' ")

        ' Closes the parenthesis the caller opened right after WHERE, so the OR groups and the
        ' email OR stay inside it.
        query.Append(")" & " ")
        ' Lists the DatosAlumno columns plus IDFuerza.Fuerza. SQL Server rejects a non-aggregated
        ' select-list column that is missing from GROUP BY, so a column added to the select list
        ' must also be added here.
        query.Append("GROUP BY" & " ")
        query.Append(" " & "DatosAlumno.Selected")
        query.Append(",DatosAlumno.Contador")
        query.Append(",DatosAlumno.NombreCompleto")
        query.Append(",DatosAlumno.CURSO")
        query.Append(",DatosAlumno.CodBELVENOR")
        query.Append(",DatosAlumno.CodBANCO")
        query.Append(",DatosAlumno.IDFuerza")
        query.Append(",IDFuerza.Fuerza")

        query.Append(",DatosAlumno.Dir_Telefono")
        query.Append(",DatosAlumno.DatPa_Telf")
        query.Append(",DatosAlumno.DatMa_Telf")
        query.Append(",DatosAlumno.Dir_Zona")
        query.Append(",DatosAlumno.Dir_AvCalle")
        query.Append(",DatosAlumno.Dir_NumVivienda")

        query.Append(",DatosAlumno.FechaNac")
        query.Append(",DatosAlumno.FechaInscripcion")
        query.Append(",DatosAlumno.NumInscripcion")

        query.Append(",DatosAlumno.IDAntiguedad")
        query.Append(",DatosAlumno.IDPromovidoANT")
        query.Append(",DatosAlumno.IDPromovidoACT")

        query.Append(",DatosAlumno.efectivo")

        query.Append(",DatosAlumno.MATRICULA")
        query.Append(",DatosAlumno.NIT")
        query.Append(",DatosAlumno.RazonSocial")
        query.Append(",DatosAlumno.Sexo")
        query.Append(",DatosAlumno.CursoAnt")

        query.Append(",DatosAlumno.apaterno")
        query.Append(",DatosAlumno.amaterno")
        ' The trailing space keeps the ORDER BY that Criterio_Orden appends next from running into
        ' the column name.
        query.Append(",DatosAlumno.nombres ")

        ' Ends the statement; Criterio_Orden also copies the finished text into querySEARCH.
        Criterio_Orden()

    End Sub
    ''' <summary>
    ''' Indexes 0 and 1 give the same order (APaterno, AMaterno, Nombres). Any other index,
    ''' including -1, appends no ORDER BY, and rows keep the server's order. ASC applies only to the
    ''' last column, and the others sort ascending by default.
    ''' </summary>
    Private Sub Criterio_Orden()
        Select Case Cmb_Orden.SelectedIndex
            Case 0 : query.Append("ORDER BY DatosAlumno.APaterno,DatosAlumno.AMaterno,DatosAlumno.Nombres ASC")
            Case 1 : query.Append("ORDER BY DatosAlumno.APaterno,DatosAlumno.AMaterno,DatosAlumno.Nombres ASC")
            Case 2 : query.Append("ORDER BY DatosAlumno.AMaterno,DatosAlumno.APaterno,DatosAlumno.Nombres ASC")
            Case 3 : query.Append("ORDER BY DatosAlumno.Nombres,DatosAlumno.APaterno,DatosAlumno.AMaterno ASC")
        End Select
        querySEARCH = query.ToString
    End Sub
    ''' <summary>
    ''' Public, so the host can run a name search with its own text. Quotes are doubled first, then
    ''' inner spaces become % wildcards. For example " ana maria " gives LIKE '%ana%maria%', which
    ''' matches "Ana Lucia Maria" but needs the words in that order.
    ''' </summary>
    Public Sub Buscar_Nombres(ByVal Nombre As String)
        Dim NOM_CADENA As String
        ' Nombre is ByVal, so the caller's text box keeps the text as typed.
        Nombre = Replace(Trim(Nombre), "'", "''")
        NOM_CADENA = Replace(Trim(Nombre), " ", "%")

        Criterios_Iniciales()
        ' Only indexes 0 to 4 append a WHERE clause. Index 4 searches three email columns inside
        ' an extra pair of parentheses, so the OR chain does not bind to the AND filters added
        ' later.
        Select Case Cmb_TipoNombre.SelectedIndex
            Case 0 : query.Append("WHERE (DatosAlumno.nombrecompleto LIKE '%" & NOM_CADENA & "%' ")
            Case 1 : query.Append("WHERE (DatosAlumno.nombres LIKE '%" & NOM_CADENA & "%' ")
            Case 2 : query.Append("WHERE (DatosAlumno.apaterno LIKE '%" & NOM_CADENA & "%' ")
            Case 3 : query.Append("WHERE (DatosAlumno.amaterno LIKE '%" & NOM_CADENA & "%' ")
            Case 4 : query.Append("WHERE ((" & _
                                            "DatosAlumno.emaile LIKE '%" & NOM_CADENA & "%' " & _
                                        "OR DatosAlumno.emailp LIKE '%" & NOM_CADENA & "%' " & _
                                        "OR DatosAlumno.emailm LIKE '%" & NOM_CADENA & "%') ")
        End Select
        ' This AND joins the name condition to the join condition that Criterios_Adicionales
        ' writes first.
        query.Append(" " & "AND ")
        Criterios_Adicionales()
        Visualizar_DatosAlumno()
    End Sub
    ''' <summary>
    ''' An empty course text returns before any query is built. Quotes in the course name are
    ''' doubled like the other text filters.
    ''' </summary>
    Private Sub Buscar_Curso()
        If Cmb_Curso.Text = "" Then Exit Sub
        Criterios_Iniciales()
        query.Append("WHERE (DatosAlumno.CURSO='" & Replace(Cmb_Curso.Text, "'", "''") & "' ")
        query.Append(" " & "AND ")
        Criterios_Adicionales()
        Visualizar_DatosAlumno()
    End Sub
    ''' <summary>
    ''' Index 0 of Cmb_TipoCod is a no-choice entry, so the method exits on it or on -1. The "- 1"
    ''' shifts the rest: index 1 searches CodRUDE, 2 CodBanco, 3 CI and 4 PASAPORTE. An empty text
    ''' box gives LIKE '%%', which matches every non-null value.
    ''' </summary>
    Private Sub Buscar_TipoCod()
        Dim Seek As String
        If Cmb_TipoCod.SelectedIndex <= 0 Then Exit Sub
        Seek = Replace(Txt_SearchTipoCod.Text, "'", "''")
        Criterios_Iniciales()
        Select Case Cmb_TipoCod.SelectedIndex - 1
            Case 0 : query.Append("WHERE (DatosAlumno.CodRUDE LIKE '%" & Seek & "%' ")
            Case 1 : query.Append("WHERE (DatosAlumno.CodBanco LIKE '%" & Seek & "%' ")
            Case 2 : query.Append("WHERE (DatosAlumno.CI LIKE '%" & Seek & "%' ")
            Case 3 : query.Append("WHERE (DatosAlumno.PASAPORTE LIKE '%" & Seek & "%' ")
        End Select
        query.Append(" " & "AND ")
        Criterios_Adicionales()
        Visualizar_DatosAlumno()
    End Sub

    ''' <summary>
    ''' Runs the built query and sets up the grid. It numbers the rows, clears SEL and counts ANT
    ''' codes 1 to 4 as NumNuevos and the rest as NumAntiguos. It then binds the grid and shows only
    ''' the SEL, N, NOMBRE COMPLETO and CURSO columns. Finally it clears or fills the detail fields
    ''' depending on how many rows came back.
    ''' </summary>
    Private Sub Visualizar_DatosAlumno()
        DS_DatosAlumno = ExecuteQueryDS(query.ToString)

        querySEARCH = query.ToString
        NumNuevos = 0
        NumAntiguos = 0
        ' NumFilasGridEX_ANT is set to the new row count so the next click is not mistaken for a
        ' grid filter change in GridEX1_Click_Me.
        NumEncontrados = DS_DatosAlumno.Tables("Tabla").Rows.Count
        NumFilasGridEX_ANT = NumEncontrados

        For Fil = 0 To NumEncontrados - 1
            ' The Or is not short-circuited, so all four comparisons run. For example, rows with
            ' ANT 1, 6 and 3 give NumNuevos 2 and NumAntiguos 1.
            If (DS_DatosAlumno.Tables("Tabla").Rows(Fil)("ANT") = 1 Or
                DS_DatosAlumno.Tables("Tabla").Rows(Fil)("ANT") = 2 Or
                DS_DatosAlumno.Tables("Tabla").Rows(Fil)("ANT") = 3 Or
                DS_DatosAlumno.Tables("Tabla").Rows(Fil)("ANT") = 4) Then
                NumNuevos = NumNuevos + 1
            End If
            ' N is the 1-based position in the DataTable. GridEX1_Click_Me uses N - 1 to find the
            ' DataTable row again after the grid has been sorted or filtered, so N must stay
            ' unique and unedited.
            DS_DatosAlumno.Tables("Tabla").Rows(Fil)("N") = Fil + 1
            DS_DatosAlumno.Tables("Tabla").Rows(Fil)("SEL") = 0 'NO está marcada la fila
        Next
        NumAntiguos = NumEncontrados - NumNuevos
        Txt_Encontrados.Text = NumEncontrados
        Txt_Nuevos.Text = NumNuevos
        Txt_Antiguos.Text = NumAntiguos

        GridEX1.DataSource = DS_DatosAlumno
        GridEX1.DataMember = "Tabla" 'NombreTable
        ' RetrieveStructure rebuilds the columns from the DataTable, so the widths, fonts and
        ' visibility below are reapplied on every search.
        GridEX1.RetrieveStructure()
        If FormatoReducido Then GridEX1.Size = New Point(308, 360)
        ' Every column is NoEdit, so the SEL checkbox is toggled by GridEX1_Click_Me through
        ' SetValue rather than by cell editing. FormatoReducido narrows the layout: N 30 vs 35,
        ' name 200 vs 250, CURSO 40 vs 50.
        For Each GridExT As GridEXTable In GridEX1.Tables
            For Each GridExC As GridEXColumn In GridExT.Columns
                GridExC.EditType = EditType.NoEdit
                If GridExC.DataMember = "SEL" Then
                    GridExC.Width = 27
                ElseIf GridExC.DataMember = "N" Then
                    If FormatoReducido Then GridExC.Width = 30
                    If Not FormatoReducido Then GridExC.Width = 35
                    GridExC.CellStyle.FontSize = 7
                ElseIf GridExC.DataMember = "NOMBRE COMPLETO" Then
                    If FormatoReducido Then GridExC.Width = 200
                    If Not FormatoReducido Then GridExC.Width = 250
                    GridExC.CellStyle.FontSize = 8
                ElseIf GridExC.DataMember = "CURSO" Then
                    If FormatoReducido Then GridExC.Width = 40
                    If Not FormatoReducido Then GridExC.Width = 50
                    GridExC.CellStyle.FontSize = 7
                Else
                    GridExC.Visible = False
                End If
            Next
        Next

        ' EFEC True rows are bold dark blue and False rows are brown. The ANT background colours
        ' match the colours GridEX1_Click_Me gives Txt_SelAntiguedad for the same code, so change
        ' both places together. Codes 5 and 7 are coloured only in that text box.
        Dim myGridFormatAntiguedad As GridEXFormatCondition
        myGridFormatAntiguedad = New GridEXFormatCondition(GridEX1.RootTable.Columns("EFEC"), ConditionOperator.Equal, True) '2009-02-25
        myGridFormatAntiguedad.FormatStyle.FontBold = TriState.True
        myGridFormatAntiguedad.FormatStyle.ForeColor = Color.DarkBlue
        GridEX1.RootTable.FormatConditions.Add(myGridFormatAntiguedad)
        myGridFormatAntiguedad = New GridEXFormatCondition(GridEX1.RootTable.Columns("EFEC"), ConditionOperator.Equal, False)
        myGridFormatAntiguedad.FormatStyle.ForeColor = Color.Brown
        GridEX1.RootTable.FormatConditions.Add(myGridFormatAntiguedad)

        myGridFormatAntiguedad = New GridEXFormatCondition(GridEX1.RootTable.Columns("ANT"), ConditionOperator.Equal, "1")
        myGridFormatAntiguedad.FormatStyle.FontUnderline = TriState.True
        myGridFormatAntiguedad.FormatStyle.BackColor = Color.Gold
        GridEX1.RootTable.FormatConditions.Add(myGridFormatAntiguedad)

        myGridFormatAntiguedad = New GridEXFormatCondition(GridEX1.RootTable.Columns("ANT"), ConditionOperator.Equal, "2")
        myGridFormatAntiguedad.FormatStyle.FontUnderline = TriState.True
        myGridFormatAntiguedad.FormatStyle.BackColor = Color.DarkOrange
        GridEX1.RootTable.FormatConditions.Add(myGridFormatAntiguedad)

        myGridFormatAntiguedad = New GridEXFormatCondition(GridEX1.RootTable.Columns("ANT"), ConditionOperator.Equal, "3")
        myGridFormatAntiguedad.FormatStyle.FontUnderline = TriState.True
        myGridFormatAntiguedad.FormatStyle.BackColor = Color.OrangeRed
        GridEX1.RootTable.FormatConditions.Add(myGridFormatAntiguedad)

        myGridFormatAntiguedad = New GridEXFormatCondition(GridEX1.RootTable.Columns("ANT"), ConditionOperator.Equal, "4")
        myGridFormatAntiguedad.FormatStyle.FontUnderline = TriState.True
        myGridFormatAntiguedad.FormatStyle.BackColor = Color.LawnGreen
        GridEX1.RootTable.FormatConditions.Add(myGridFormatAntiguedad)

        myGridFormatAntiguedad = New GridEXFormatCondition(GridEX1.RootTable.Columns("ANT"), ConditionOperator.Equal, "0") '2010-03-18 Sin Antiguedad
        myGridFormatAntiguedad.FormatStyle.BackColor = Color.Gray
        GridEX1.RootTable.FormatConditions.Add(myGridFormatAntiguedad)

        myGridFormatAntiguedad = New GridEXFormatCondition(GridEX1.RootTable.Columns("ANT"), ConditionOperator.Equal, "6")
        myGridFormatAntiguedad.FormatStyle.BackColor = Color.SteelBlue '2008-03-01
        GridEX1.RootTable.FormatConditions.Add(myGridFormatAntiguedad)

        ' With rows present, the loop reaches columns 1 to 24 through the current row. The result
        ' table therefore needs at least 25 columns, and CellStyle belongs to the whole column.
        If NumEncontrados = 0 Then
            BorrarEscogido()
        Else
            For col As Short = 1 To 24
                GridEX1.CurrentRow.Cells(col).Column.CellStyle.BackColor = Color.White
            Next
        End If
        ' A single result is clicked automatically, which fills the details and marks that row
        ' SEL. With several results the details are cleared so no earlier row's data stays shown.
        If NumEncontrados = 1 Then GridEX1_Click_Me()
        If NumEncontrados > 1 Then BorrarEscogido()
        If FormatoReducido Then
            Txt_DatosClick.Size = New Size(300, 20)
            Btn_CopyClick.Location = New Point(300, 475)
        End If
    End Sub
    ''' <summary>
    ''' Resets the detail fields and the selection state. ReDim VectorSelect(-1) leaves a
    ''' zero-length array rather than Nothing, so VectorSelect.Length stays readable. Curso_Value is
    ''' not cleared here.
    ''' </summary>
    Sub BorrarEscogido()
        Txt_DatosClick.Text = ""
        Txt_NameSelect.Text = ""
        CodBELVENOR_Value = ""
        Txt_CODDB.Text = ""
        Chk_Efectivo.Checked = False
        Txt_CursoClick.Text = ""
        Txt_CodBanco.Text = ""
        NumSelect = 0
        Txt_NumSelect.Text = NumSelect
        Cmb_Selecteds.Items.Clear()
        Cmb_Selecteds.Text = ""
        ReDim VectorSelect(-1)

    End Sub
    Private Sub GridEX1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles GridEX1.Click
        GridEX1_Click_Me()
    End Sub
    ''' <summary>
    ''' Toggles SEL on the current row and writes the new value back to the DataTable. It then fills
    ''' the detail fields from that row and rebuilds the selected list and VectorSelect from the
    ''' whole DataTable, before raising ClickGridEX.
    ''' </summary>
    Private Sub GridEX1_Click_Me()
        Dim rows() As DataRow
        Dim numfilas As Integer
        Dim myDTable As DataTable

        ' Para Descartar Click por Filtro
        If GridEX1.RowCount <> NumFilasGridEX_ANT Then
            NumFilasGridEX_ANT = GridEX1.RowCount
            Exit Sub
        End If

        If GridEX1.RowCount > 0 Then
            ' Column 0 is SEL, so this flips the checkbox of the current row.
            GridEX1.SetValue(0, Not GridEX1.GetValue(0))
            ' N is 1-based, so a grid row showing N = 5 updates DataTable row 4 even when the grid
            ' order differs from the DataTable.
            DS_DatosAlumno.Tables("Tabla").Rows(GridEX1.GetValue("N") - 1)("SEL") = GridEX1.GetValue("SEL")

            ' Col 0 is the SEL checkbox, so its value is not copied to Txt_DatosClick. An empty
            ' (DBNull) cell becomes empty text.
            If GridEX1.Col > 0 Then Txt_DatosClick.Text = GridEX1.GetValue(GridEX1.CurrentColumn) & ""

            Txt_NameSelect.Text = GridEX1.GetValue("NOMBRE COMPLETO")

            ' RWCodBELVENOR returns this CODDB value to the host.
            CodBELVENOR_Value = GridEX1.GetValue("CODDB")
            Txt_CODDB.Text = GridEX1.GetValue("CODDB")
            ' An inactive row (EFEC False) unticks the checkbox and shows PBox_Inactivo.
            Chk_Efectivo.Checked = GridEX1.GetValue("EFEC")
            If Chk_Efectivo.Checked Then
                PBox_Inactivo.Visible = False
            Else
                PBox_Inactivo.Visible = True
            End If

            Txt_CursoClick.Text = GridEX1.GetValue("CURSO") ' Si se necesita la propiedad
            Curso_Value = Txt_CursoClick.Text
            Txt_CodBanco.Text = GridEX1.GetValue("CodBANCO")

            ' The text box colour is chosen from the combo's SelectedValue, and a value with no
            ' Case keeps the previous colour.
            Cmb_SelAntiguedad.SelectedValue = GridEX1.GetValue("ANT")
            Txt_SelAntiguedad.Text = GridEX1.GetValue("ANT")
            Select Case Cmb_SelAntiguedad.SelectedValue
                Case 0
                    Txt_SelAntiguedad.BackColor = Color.Gray  ' 2010-03-18
                Case 1
                    Txt_SelAntiguedad.BackColor = Color.Gold
                Case 2
                    Txt_SelAntiguedad.BackColor = Color.DarkOrange
                Case 3
                    Txt_SelAntiguedad.BackColor = Color.OrangeRed

                Case 4
                    Txt_SelAntiguedad.BackColor = Color.LawnGreen

                Case 5
                    Txt_SelAntiguedad.BackColor = Color.Red

                Case 6
                    Txt_SelAntiguedad.BackColor = Color.SteelBlue ' 2008-04-17

                Case 7
                    Txt_SelAntiguedad.BackColor = Color.DarkRed
            End Select

            'New Day 2010-03-21
            myDTable = DS_DatosAlumno.Tables("Tabla")
            ' Select runs over the whole DataTable, so selected rows hidden by a grid filter still
            ' count. With no match, GetUpperBound(0) is -1, so NumSelect is 0 and VectorSelect is
            ' empty. With rows 3 and 7 selected, NumSelect is 2 and VectorSelect holds their two
            ' CODDB values.
            rows = myDTable.Select("SEL=TRUE")
            NumSelect = rows.GetUpperBound(0) + 1
            ReDim VectorSelect(NumSelect - 1)
            Txt_NumSelect.Text = VectorSelect.Length
            Cmb_Selecteds.Items.Clear()
            Cmb_Selecteds.Text = ""
            If NumSelect > 0 Then
                ' Cmb_Selecteds items and VectorSelect entries are filled in the same order, so
                ' the same index refers to the same row in both. ClickGridEX is raised after this,
                ' so handlers see the updated state.
                For numfilas = 0 To rows.GetUpperBound(0)
                    Cmb_Selecteds.Items.Add(rows(numfilas)("NOMBRE COMPLETO"))
                    VectorSelect(numfilas) = rows(numfilas)("CODDB")
                Next
                Cmb_Selecteds.SelectedIndex = 0
            End If

            ' Por ScrollBar
            RaiseEvent ClickGridEX()
        End If

    End Sub

    'New 06-02-2011
    Private Sub Btn_Nombres_Click(ByVal sender As System.Object, ByVal e As Janus.Windows.Ribbon.CommandEventArgs) Handles Btn_Nombres.Click

        ' Runs the same search as pressing Enter in Txt_Nombres.
        Buscar_Nombres(Txt_Nombres.Text)
    End Sub
    ' New 06-02-2011
    Private Sub Txt_Nombres_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Txt_Nombres.Click
        Txt_Nombres.Focus()
        Txt_Nombres.Select()
    End Sub

    ' New 06-02-2011
    Private Sub Txt_SearchTipoCod_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Txt_SearchTipoCod.Click
        Txt_SearchTipoCod.Focus()
        Txt_SearchTipoCod.Select()
    End Sub


    ''' <summary>
    ''' Enter (carriage return) starts the name search, and other keys are passed through unchanged.
    ''' </summary>
    Private Sub Txt_Nombres_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles Txt_Nombres.KeyPress
        If e.KeyChar = ControlChars.Cr Then
            Buscar_Nombres(Txt_Nombres.Text)
        End If
    End Sub


    ''' <summary>
    ''' Does nothing while FormLoading is set or no shift is chosen. The first character of the
    ''' shift text is used as IDTurno; for example, an item starting with "M" queries IDTurno='M'.
    ''' The shared query builder is emptied before reuse, and querySEARCH still holds the last
    ''' search.
    ''' </summary>
    Private Sub LlenarCursosTurno() ' 2012-04-22
        If Cmb_Turno.Text <> "" And Not FormLoading Then
            query.Remove(0, query.Length)
            query.Append("SELECT ID,Curso From DetalleCurso ")
            query.Append(" WHERE active='1' AND IDTurno='" & Microsoft.VisualBasic.Left(Cmb_Turno.Text, 1) & "' ORDER BY ID ASC")
            DS_DetalleCurso = ExecuteQueryDS(query.ToString)
            Cmb_Curso.Items.Clear()
            Cmb_Curso.Text = ""
            For Fil = 0 To DS_DetalleCurso.Tables("Tabla").Rows.Count - 1
                Cmb_Curso.Items.Add(DS_DetalleCurso.Tables("Tabla").Rows(Fil)("Curso"))
            Next
            ' Setting SelectedIndex to 0 raises Cmb_Curso_SelectedIndexChanged, which runs a
            ' search for the first course.
            If Cmb_Curso.Items.Count > 0 Then Cmb_Curso.SelectedIndex = 0
        End If
    End Sub
    ' 2012-04-22
    Private Sub Cmb_Turno_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Cmb_Turno.SelectedIndexChanged
        LlenarCursosTurno()
    End Sub
    Private Sub Btn_Turno_Click(ByVal sender As System.Object, ByVal e As Janus.Windows.Ribbon.CommandEventArgs) Handles Btn_Turno.Click
        LlenarCursosTurno()
    End Sub
    ' 2012-04-22
    Private Sub Cmb_Nivel_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Cmb_Nivel.SelectedIndexChanged
        LlenarCursosNivel()
    End Sub
    ''' <summary>
    ''' Skipped while either the control or its parent is loading. IDNivel comes from the combo's
    ''' SelectedValue, not its text. The same query-builder reset and first-course selection apply
    ''' as in LlenarCursosTurno.
    ''' </summary>
    Private Sub LlenarCursosNivel()
        If FormLoading Or FormLoadingParent Then Exit Sub

        If Cmb_Nivel.SelectedIndex > -1 Then
            query.Remove(0, query.Length)
            query.Append("SELECT ID,Curso From DetalleCurso ")
            query.Append(" WHERE active='1' AND IDNivel='" & Cmb_Nivel.SelectedValue & "' ORDER BY ID ASC")
            DS_DetalleCurso = ExecuteQueryDS(query.ToString)
            Cmb_Curso.Items.Clear()
            Cmb_Curso.Text = ""
            If DS_DetalleCurso.Tables("Tabla").Rows.Count > 0 Then
                For Fil = 0 To DS_DetalleCurso.Tables("Tabla").Rows.Count - 1
                    Cmb_Curso.Items.Add(DS_DetalleCurso.Tables("Tabla").Rows(Fil)("Curso"))
                Next
                Cmb_Curso.SelectedIndex = 0
            End If
        End If
    End Sub
    Private Sub Btn_Nivel_Click(ByVal sender As System.Object, ByVal e As Janus.Windows.Ribbon.CommandEventArgs) Handles Btn_Nivel.Click
        Buscar_AlumnosNivel()
    End Sub

    Private Sub Btn_Curso_Click(ByVal sender As System.Object, ByVal e As Janus.Windows.Ribbon.CommandEventArgs) Handles Btn_Curso.Click
        Buscar_Curso()
    End Sub

    ''' <summary>
    ''' Also runs when LlenarCursosTurno or LlenarCursosNivel refill the list. After Items.Clear and
    ''' Text = "", Buscar_Curso exits on empty text until a course is selected.
    ''' </summary>
    Private Sub Cmb_Curso_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Cmb_Curso.SelectedIndexChanged
        Buscar_Curso()
    End Sub


    Private Sub Btn_CopyClick_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Btn_CopyClick.Click
        Clipboard.Clear()
        ' SetText refuses empty text, so an empty box leaves the clipboard cleared.
        If Txt_DatosClick.Text <> "" Then Clipboard.SetText(Txt_DatosClick.Text)
    End Sub

    ''' <summary>
    ''' Holds the CODDB of the last clicked row. BorrarEscogido empties it.
    ''' </summary>
    Public Property RWCodBELVENOR() As String
        Get
            Return CodBELVENOR_Value
        End Get
        Set(ByVal value As String)
            CodBELVENOR_Value = value
        End Set
    End Property

    ''' <summary>
    ''' Set from CURSO on each row click and kept after BorrarEscogido, so it can hold the course of
    ''' an earlier click.
    ''' </summary>
    Public Property RWCurso() As String
        Get
            Return Curso_Value
        End Get
        Set(ByVal value As String)
            Curso_Value = value
        End Set
    End Property

    'New 2010-03-11
    Public Property RWSERVER_NAME() As String
        Get
            Return SERVER_NAME
        End Get
        Set(ByVal value As String)
            SERVER_NAME = value
        End Set
    End Property

    ''' <summary>
    ''' Like the other connection properties, the setter only stores the text, and the getter
    ''' returns it unchanged.
    ''' </summary>
    Public Property RWSERVER_PASS() As String
        Get
            Return SERVER_PASS
        End Get
        Set(ByVal value As String)
            SERVER_PASS = value
        End Set
    End Property

    Public Property RWSERVER_USR() As String
        Get
            Return SERVER_USR
        End Get
        Set(ByVal value As String)
            SERVER_USR = value
        End Set
    End Property

    Public Property RWDATA_BASE() As String
        Get
            Return DATA_BASE
        End Get
        Set(ByVal value As String)
            DATA_BASE = value
        End Set
    End Property

    ''' <summary>
    ''' Row count of the last search shown, 0 when nothing matched.
    ''' </summary>
    Public ReadOnly Property NumberFound() As Integer
        Get
            Return NumEncontrados
        End Get
    End Property

    'New 2010-04-18
    Public Property RWReducedFormat() As Boolean
        Get
            ' Read by Visualizar_DatosAlumno, so a change takes effect on the next search.
            Return FormatoReducido
        End Get
        Set(ByVal value As Boolean)
            FormatoReducido = value
        End Set
    End Property


    ''' <summary>
    ''' "WHERE (" is followed directly by the join condition from Criterios_Adicionales, so only the
    ''' combo filters restrict the rows.
    ''' </summary>
    Private Sub Btn_SearchAllConditions_Click(ByVal sender As System.Object, ByVal e As Janus.Windows.Ribbon.CommandEventArgs) Handles Btn_SearchAllConditions.Click
        Criterios_Iniciales()
        query.Append("WHERE (")
        Criterios_Adicionales()
        Visualizar_DatosAlumno()
    End Sub

    ''' <summary>
    ''' Enter runs the code-type search, the same as Btn_CodTipo.
    ''' </summary>
    Private Sub Txt_SearchTipoCod_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles Txt_SearchTipoCod.KeyPress
        If e.KeyChar = ControlChars.Cr Then
            Buscar_TipoCod()
        End If
    End Sub

    Private Sub Btn_CodTipo_Click(ByVal sender As System.Object, ByVal e As Janus.Windows.Ribbon.CommandEventArgs) Handles Btn_CodTipo.Click
        Buscar_TipoCod()
    End Sub

    Private Sub Txt_SearchCodDB_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Txt_SearchCodDB.Click
        Txt_SearchCodDB.Focus()
        Txt_SearchCodDB.Select()
    End Sub
End Class
