Imports Janus.Windows.GridEX
Partial Public Class UC_SearchStudent
    Inherits System.Windows.Forms.UserControl

    Friend WithEvents CCC_Desde As Janus.Windows.Ribbon.ContainerControlCommand
    Friend WithEvents CCC_Hasta As Janus.Windows.Ribbon.ContainerControlCommand
    Friend WithEvents RibbonGroup5 As Janus.Windows.Ribbon.RibbonGroup
    Friend WithEvents Cmb_TipoFecha As System.Windows.Forms.ComboBox
    Friend WithEvents CCC_CondActivos As Janus.Windows.Ribbon.ContainerControlCommand
    Friend WithEvents CCC_CondGenero As Janus.Windows.Ribbon.ContainerControlCommand
    Friend WithEvents CCC_CondAntiguedad As Janus.Windows.Ribbon.ContainerControlCommand
    Friend WithEvents DTP_Desde As System.Windows.Forms.DateTimePicker
    Friend WithEvents DTP_Hasta As System.Windows.Forms.DateTimePicker
    Friend WithEvents Btn_Spacer3 As Janus.Windows.Ribbon.ButtonCommand
    Friend WithEvents Btn_Spacer4 As Janus.Windows.Ribbon.ButtonCommand
    Friend WithEvents Btn_Fecha As Janus.Windows.Ribbon.ButtonCommand
    Friend WithEvents CCC_CondPromovidos As Janus.Windows.Ribbon.ContainerControlCommand
    Public WithEvents Cmb_CondActivos As System.Windows.Forms.ComboBox
    Friend WithEvents CCC_CondPromovidosAct As Janus.Windows.Ribbon.ContainerControlCommand
    Public WithEvents GridEX1 As Janus.Windows.GridEX.GridEX
    Public WithEvents Cmb_CondGenero As System.Windows.Forms.ComboBox
    Public WithEvents Cmb_CondAntiguedad As System.Windows.Forms.ComboBox
    Public WithEvents Cmb_CondPromovidos As System.Windows.Forms.ComboBox
    Public WithEvents Cmb_CondPromovidosAct As System.Windows.Forms.ComboBox
    Public WithEvents Cmb_Selecteds As System.Windows.Forms.ComboBox
    Friend WithEvents CCC_TipoPago As Janus.Windows.Ribbon.ContainerControlCommand
    Friend WithEvents Btn_SearchAllConditions As Janus.Windows.Ribbon.ButtonCommand
    Friend WithEvents Btn_ReportXLS As System.Windows.Forms.Button
    Public WithEvents Txt_NameSelect As System.Windows.Forms.TextBox
    Public WithEvents Txt_CODDB As System.Windows.Forms.TextBox
    Friend WithEvents Cmb_Orden As System.Windows.Forms.ComboBox
    Friend WithEvents PBox_Activo As System.Windows.Forms.PictureBox
    Friend WithEvents PBox_Inactivo As System.Windows.Forms.PictureBox
    Friend WithEvents Cmb_SelAntiguedad As System.Windows.Forms.ComboBox
    Friend WithEvents Txt_SelAntiguedad As System.Windows.Forms.TextBox
    Public WithEvents Cmb_TipoPago As System.Windows.Forms.ComboBox
    Friend WithEvents CCCS2_DiscFechaInicial As Janus.Windows.Ribbon.ContainerControlCommand
    Friend WithEvents CCCS2_DiscFechaFinal As Janus.Windows.Ribbon.ContainerControlCommand
    Friend WithEvents Dtp_DiscFechaInicial As System.Windows.Forms.DateTimePicker
    Friend WithEvents Dtp_DiscFechaFinal As System.Windows.Forms.DateTimePicker
    Friend WithEvents CCCS2_FechasPerLec As Janus.Windows.Ribbon.ContainerControlCommand
    Friend WithEvents CCCS2_Btn_Disciplina As Janus.Windows.Ribbon.ContainerControlCommand
    Friend WithEvents ContainerControlCommand2 As Janus.Windows.Ribbon.ContainerControlCommand

    Public Event ClickGridEX As ClickGridEXEventHandler

    ''' <summary>
    ''' Sets FormLoading to True for the whole setup and back to False only at the end. Any code
    ''' that checks the flag while the combo boxes are being filled and their SelectedIndex set will
    ''' see the control as still loading.
    ''' </summary>
    Private Sub UC_SearchStudent_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        FormLoading = True

        ToolTip1.SetToolTip(Me.Btn_CopyClick, "Copiar")
        ToolTip1.SetToolTip(Me.Txt_DatosClick, "Datos de la Celda")
        ToolTip1.SetToolTip(Me.Cmb_CondActivos, "Estudiantes Activos o Inactivos")
        ToolTip1.SetToolTip(Me.Cmb_CondPromovidos, "Estudiantes Promovidos o Reprobados de la Gestion Anterior")
        ToolTip1.SetToolTip(Me.Cmb_CondPromovidosAct, "Estudiantes Promovidos o Reprobados de la Gestion Actual")

        ' Chk_Efectivo starts disabled on every load, and nothing in this method enables it again.
        Chk_Efectivo.Enabled = False


        ' Each list is cleared before items are added, so running Load again does not duplicate
        ' entries. Item positions are the SelectedIndex values, so reordering the Add calls
        ' changes what each index means.
        Cmb_TipoNombre.Items.Clear()
        Cmb_TipoNombre.Items.Add("Completo")
        Cmb_TipoNombre.Items.Add("Nombres")
        Cmb_TipoNombre.Items.Add("Apaterno")
        Cmb_TipoNombre.Items.Add("Amaterno")
        Cmb_TipoNombre.Items.Add("E-MAIL")
        Cmb_TipoNombre.SelectedIndex = 0

        ' Unlike the other lists, Cmb_Turno gets no SelectedIndex here, so it starts with no
        ' selection (index -1).
        Cmb_Turno.Items.Clear()
        Cmb_Turno.Items.Add("Mañana")
        Cmb_Turno.Items.Add("Tarde")
        Cmb_Turno.Items.Add("Noche")

        Cmb_TipoCod.Items.Clear()
        Cmb_TipoCod.Items.Add("Indistinto")
        Cmb_TipoCod.Items.Add("Rude")
        Cmb_TipoCod.Items.Add("Banco")
        Cmb_TipoCod.Items.Add("C.I.")
        Cmb_TipoCod.Items.Add("Pasaporte")
        Cmb_TipoCod.SelectedIndex = 0

        Cmb_TipoFecha.Items.Clear()
        Cmb_TipoFecha.Items.Add("Inscripción")
        Cmb_TipoFecha.Items.Add("Nacimiento")
        Cmb_TipoFecha.SelectedIndex = 0

        ' In each condition list, index 0 is the combined choice, such as "Activos/Inactivos" or
        ' "Ambos Sexos". Selecting it first leaves every condition at its widest option when the
        ' control opens.
        Cmb_CondActivos.Items.Clear()
        Cmb_CondActivos.Items.Add("Activos/Inactivos")
        Cmb_CondActivos.Items.Add("Activos")
        Cmb_CondActivos.Items.Add("Inactivos")
        Cmb_CondActivos.SelectedIndex = 0

        Cmb_CondGenero.Items.Clear()
        Cmb_CondGenero.Items.Add("Ambos Sexos")
        Cmb_CondGenero.Items.Add("Solo Mujeres")
        Cmb_CondGenero.Items.Add("Solo Varones")
        Cmb_CondGenero.SelectedIndex = 0

        Cmb_CondAntiguedad.Items.Clear()
        Cmb_CondAntiguedad.Items.Add("Todos tipos ins.")
        Cmb_CondAntiguedad.Items.Add("Todos Antiguos")
        Cmb_CondAntiguedad.Items.Add("Todos Nuevos")
        Cmb_CondAntiguedad.Items.Add("Ant.con reserv.")
        Cmb_CondAntiguedad.Items.Add("Ant.sin reserv.")
        Cmb_CondAntiguedad.Items.Add("Nuevo reincorp.")
        Cmb_CondAntiguedad.Items.Add("Nuevo preinscrito")
        Cmb_CondAntiguedad.Items.Add("Nuevo inscrito")
        Cmb_CondAntiguedad.SelectedIndex = 0

        Cmb_CondPromovidos.Items.Clear()
        Cmb_CondPromovidos.Items.Add("Promov./ Reprob")
        Cmb_CondPromovidos.Items.Add("Promovidos")
        Cmb_CondPromovidos.Items.Add("Reprobados")
        Cmb_CondPromovidos.SelectedIndex = 0

        Cmb_CondPromovidosAct.Items.Clear()
        Cmb_CondPromovidosAct.Items.Add("Promov./ Reprob")
        Cmb_CondPromovidosAct.Items.Add("Promovidos")
        Cmb_CondPromovidosAct.Items.Add("Reprobados")
        Cmb_CondPromovidosAct.SelectedIndex = 0

        Cmb_Orden.Items.Clear()
        Cmb_Orden.Items.Add("N.Completo")
        Cmb_Orden.Items.Add("Ap.Paterno")
        Cmb_Orden.Items.Add("Ap.Materno")
        Cmb_Orden.Items.Add("Nombres")
        Cmb_Orden.SelectedIndex = 0

        ' Focus is followed by Select so the cursor lands in Txt_Nombres, ready for typing a name.
        Me.Txt_Nombres.Focus()
        Me.Txt_Nombres.Select()
        FormatoReducido = False
        PBox_Inactivo.Visible = True
        FormLoading = False
    End Sub

    ''' <summary>
    ''' This method is public and separate from Load because it reads from the database; the caller
    ''' must invoke it once the parent is ready. FormLoadingParent stays True until both LlenarCombo
    ''' calls have finished.
    ''' </summary>
    Public Sub LoadAfterParent()
        FormLoadingParent = True

        ' The shared query builder is emptied with Remove(0, Length) before reuse; without this,
        ' the new SQL would be appended to whatever text was left there.
        query.Remove(0, query.Length)
        query.Append("SELECT ID,IDFuerza,Fuerza,MontoFuerza From IDFuerza ")
        query.Append(" WHERE Active='1' ORDER BY ID ASC")


        ' ExecuteQueryDS returns a DataSet whose results are read from the table named "Tabla".
        ' The DataSet is kept in DS_Cmb_TipoPago, so the combo's list positions can be matched
        ' back to its rows.
        DS_Cmb_TipoPago = ExecuteQueryDS(query.ToString)
        Cmb_TipoPago.Items.Clear()

        ' "Indistinto" takes index 0, so combo index i (i > 0) maps to row i-1 of DS_Cmb_TipoPago.
        ' For example, with active rows ID 1 and ID 2, index 2 shows the Fuerza of the row with ID
        ' 2. If no rows are active, only "Indistinto" remains and index 0 is still valid.
        Cmb_TipoPago.Items.Add("Indistinto")
        For RegInt = 0 To DS_Cmb_TipoPago.Tables("Tabla").Rows.Count - 1
            Me.Cmb_TipoPago.Items.Add(DS_Cmb_TipoPago.Tables("Tabla").Rows(RegInt).Item("Fuerza"))
        Next
        Me.Cmb_TipoPago.SelectedIndex = 0

        ' Cmb_SelAntiguedad lists only active IDAntiguedad rows ordered by IDOrden, while
        ' Cmb_Nivel lists every IDNivel row. The two calls also pass different final arguments, 0
        ' and -1.
        LlenarCombo(Cmb_SelAntiguedad, DS_Cmb_SelAntiguedad, "SELECT IDAntiguedad,Descrip FROM IDAntiguedad WHERE active='1' ORDER BY IDOrden ASC ", "IDAntiguedad", "Descrip", 0)
        LlenarCombo(Cmb_Nivel, DS_Cmb_Nivel, "SELECT ID,Descrip FROM IDNivel ORDER BY IDOrden ASC", "ID", "Descrip", -1)
        FormLoadingParent = False
    End Sub

    ''' <summary>
    ''' Criterios_Iniciales only writes the SELECT and FROM parts into the shared query builder; it
    ''' does not run anything. Whatever is appended to query afterwards continues this same
    ''' statement.
    ''' </summary>
    Private Sub Criterios_Iniciales()
        query.Remove(0, query.Length)
        query.Append("SELECT ")
        ' The quoted aliases become the result column names, so anything reading the results by
        ' name must use the alias, such as 'NOMBRE COMPLETO' or 'CODDB', rather than the
        ' underlying field name.
        query.Append(" DatosAlumno.Selected AS 'SEL'")
        query.Append(",DatosAlumno.Contador AS 'N'")
        query.Append(",DatosAlumno.NombreCompleto AS 'NOMBRE COMPLETO'")
        query.Append(",DatosAlumno.CURSO")
        query.Append(",DatosAlumno.CodBELVENOR AS 'CODDB'")
        query.Append(",DatosAlumno.CodBANCO")
        ' IDPago holds the student's IDFuerza code, and TipoPago holds the matching Fuerza text
        ' from the IDFuerza table. That same Fuerza text is what LoadAfterParent puts in
        ' Cmb_TipoPago.
        query.Append(",DatosAlumno.IDFuerza AS 'IDPago'")
        query.Append(",IDFuerza.Fuerza AS 'TipoPago'")
        query.Append(",DatosAlumno.Dir_Telefono AS 'Telf.Alumno'")
        query.Append(",DatosAlumno.DatPa_Telf AS 'Telf.Padre'")
        query.Append(",DatosAlumno.DatMa_Telf AS 'Telf.Madre'")
        query.Append(",DatosAlumno.Dir_Zona AS 'Zona'")
        query.Append(",DatosAlumno.Dir_AvCalle AS 'Direccion'")
        query.Append(",DatosAlumno.Dir_NumVivienda AS 'Numero'")
        query.Append(",DatosAlumno.FechaNac AS 'Fecha Nac.'")
        query.Append(",DatosAlumno.FechaInscripcion AS 'Fecha Ins.'")
        query.Append(",DatosAlumno.NumInscripcion AS 'Num.Insc.'")
        query.Append(",DatosAlumno.IDAntiguedad AS 'ANT'")
        query.Append(",DatosAlumno.IDPromovidoANT AS 'PR.ANT'")
        query.Append(",DatosAlumno.IDPromovidoACT AS 'PR.ACT'")
        query.Append(",DatosAlumno.efectivo AS 'EFEC'")
        query.Append(",DatosAlumno.MATRICULA AS 'MATR'")
        query.Append(",DatosAlumno.NIT AS 'NIT'")
        query.Append(",DatosAlumno.RazonSocial AS 'RSocial'")
        query.Append(",DatosAlumno.Sexo AS 'Sexo'")
        query.Append(",DatosAlumno.CursoAnt AS 'CursoAnt'")
        ' apaterno, amaterno and nombres are selected without aliases, next to the combined
        ' NombreCompleto, so each name part is also available as its own column.
        query.Append(",DatosAlumno.apaterno")
        query.Append(",DatosAlumno.amaterno")
        query.Append(",DatosAlumno.nombres")
        ' Both tables are listed in FROM with no linking condition at this point. The trailing
        ' space lets an appended clause start cleanly.
        query.Append(" From DatosAlumno,IDFuerza ")
    End Sub

End Class
