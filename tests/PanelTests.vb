''' <summary>
''' Exercises a student search panel through a Host helper that finds the panel's controls by name,
''' types into text boxes, picks combo items, presses buttons and clicks grid rows, then reads back
''' combo items, grid cells and a string of letters per found row. PanelTests opens the panel with
''' loadLists off and checks only the combos the panel fills by itself. DatabaseTests share one
''' Database fixture through the "Database" collection and cover each search and the conditions that
''' narrow it. They also cover ordering, row styling, selection, the clipboard buttons, the column
''' chooser, report output and switching the connection. Because of the shared collection, a test
''' that changes the connection must put it back before it ends.
''' </summary>
Public Class PanelTests

    <Fact>
    Public Sub OpeningThePanelFillsTheFixedCombos()
        Using host As New Host(loadLists:=False)
            ' The name type combo offers five fixed entries, and index 0, "Completo", is selected
            ' on open, so a name search without a pick uses the full name.
            Assert.Equal({"Completo", "Nombres", "Apaterno", "Amaterno", "E-MAIL"}, host.Items("Cmb_TipoNombre"))
            Assert.Equal(0, host.Find(Of ComboBox)("Cmb_TipoNombre").SelectedIndex)
            Assert.Equal({"Mañana", "Tarde", "Noche"}, host.Items("Cmb_Turno"))
            Assert.Equal({"Indistinto", "Rude", "Banco", "C.I.", "Pasaporte"}, host.Items("Cmb_TipoCod"))
            Assert.Equal({"Inscripción", "Nacimiento"}, host.Items("Cmb_TipoFecha"))
            ' The condition combos are reached through Panel properties and checked only by count.
            ' Their index 0 applies no filter, as the all-conditions test shows.
            Assert.Equal(3, host.Panel.Cmb_CondActivos.Items.Count)
            Assert.Equal(3, host.Panel.Cmb_CondGenero.Items.Count)
            Assert.Equal(8, host.Panel.Cmb_CondAntiguedad.Items.Count)
            Assert.Equal(3, host.Panel.Cmb_CondPromovidos.Items.Count)
            Assert.Equal(3, host.Panel.Cmb_CondPromovidosAct.Items.Count)
            ' The four entries are the four orders that EachOrderSortsTheResults picks by text.
            ' Index 0 is selected, which gives the same order as "N.Completo".
            Assert.Equal(4, host.Items("Cmb_Orden").Length)
            Assert.Equal(0, host.Find(Of ComboBox)("Cmb_Orden").SelectedIndex)
        End Using
    End Sub

End Class

''' <summary>The jobs that reach the database, through the SQL Server stand-in with the tests' data: the
''' students' surnames begin with A to H, and CODDB is the DB code.</summary>
<Collection("Database")>
Public Class DatabaseTests

    ''' <summary>
    ''' Injected by the collection. Only the connection test uses it directly, to start a second
    ''' server.
    ''' </summary>
    Private ReadOnly Database As Database

    Public Sub New(ByVal database As Database)
        Me.Database = database
    End Sub

    <Fact>
    Public Sub LoadAfterParentFillsTheListsFromTheDatabase()
        Using host As New Host
            ' "Indistinto" at index 0 is the default payment type and narrows nothing. Indexes 1
            ' and 2 split the students ABEG and CDH in the condition theory.
            Assert.Equal({"Indistinto", "Normal", "Beca"}, host.Items("Cmb_TipoPago"))
            Assert.Equal(0, host.Panel.Cmb_TipoPago.SelectedIndex)
            Assert.Equal({"Antiguo con reserva", "Antiguo observado", "Antiguo sin reserva", "Nuevo con traspaso", "Nuevo reincorporado", "Nuevo preinscrito", "Nuevo inscrito"}, host.Items("Cmb_SelAntiguedad"))
            Assert.Equal({"Primaria", "Secundaria", "Inicial"}, host.Items("Cmb_Nivel"))
        End Using
    End Sub

    <Fact>
    Public Sub SearchByNameFindsTheWordsInOrder()
        Using host As New Host
            ' EnterText alone runs the search, since no button is pressed before the assert. Words
            ' must appear in this order, so the same two surnames reversed are not found.
            host.EnterText("Txt_Nombres", "cruz alvarez")
            Assert.Equal({"CRUZ ALVAREZ PEDRO"}, host.Cells())
            ' The leading and trailing spaces do not stop the match, and this time the reversed
            ' order finds the other student.
            host.Find(Of TextBox)("Txt_Nombres").Text = " alvarez cruz "
            host.Press("Btn_Nombres")
            Assert.Equal({"ALVAREZ CRUZ ANA MARIA"}, host.Cells())
            ' Fragments match inside words: "an" matches within a surname and "ros" within a first
            ' name.
            host.Panel.Buscar_Nombres("an ros")
            Assert.Equal({"HUANCA QUISPE ROSA"}, host.Cells())
            ' The test only requires that a quote in the text leaves the box unchanged and the
            ' search completes without throwing.
            host.EnterText("Txt_Nombres", "d'a")
            host.Press("Btn_Nombres")
            Assert.Equal("d'a", host.Find(Of TextBox)("Txt_Nombres").Text)
        End Using
    End Sub

    ''' <summary>
    ''' Each name type limits the match to its own columns. For example, "cruz" finds C by paternal
    ''' surname but A by maternal surname, and "mail.bo" finds A, B and C by e-mail.
    ''' </summary>
    <Theory>
    <InlineData("Nombres", "ana", "AF")>
    <InlineData("Apaterno", "cruz", "C")>
    <InlineData("Amaterno", "cruz", "A")>
    <InlineData("E-MAIL", "mail.bo", "ABC")>
    Public Sub EachNameTypeSearchesItsOwnColumns(ByVal type As String, ByVal text As String, ByVal found As String)
        Using host As New Host
            host.Pick("Cmb_TipoNombre", type)
            host.EnterText("Txt_Nombres", text)
            Assert.Equal(found, host.Initials())
        End Using
    End Sub

    <Fact>
    Public Sub PickingAShiftFillsItsCoursesAndSearchesTheFirst()
        Using host As New Host
            ' Picking a shift refills the course combo with that shift's courses and searches the
            ' first one. For "Mañana" the courses are 1PA and 2PA, and 1PA holds A and B.
            host.Pick("Cmb_Turno", "Mañana")
            Assert.Equal({"1PA", "2PA"}, host.Items("Cmb_Curso"))
            Assert.Equal("AB", host.Initials())
            host.Pick("Cmb_Turno", "Tarde")
            Assert.Equal({"1SA", "2SA"}, host.Items("Cmb_Curso"))
            Assert.Equal("D", host.Initials())
            host.Pick("Cmb_Turno", "Noche")
            Assert.Equal("E", host.Initials())
            ' The name box holds "luis", yet Btn_Turno gives the same E as the plain pick, so text
            ' in that box does not narrow the shift search.
            host.EnterText("Txt_Nombres", "luis")
            host.Press("Btn_Turno")
            Assert.Equal({"1SN"}, host.Items("Cmb_Curso"))
            Assert.Equal("E", host.Initials())
        End Using
    End Sub

    <Fact>
    Public Sub PickingALevelFillsItsActiveCoursesAndSearchesTheFirst()
        Using host As New Host
            ' A level lists its courses across shifts (three for Secundaria, two for Primaria),
            ' then searches the first, just as a shift pick does.
            host.Pick("Cmb_Nivel", "Secundaria")
            Assert.Equal({"1SA", "2SA", "1SN"}, host.Items("Cmb_Curso"))
            Assert.Equal("D", host.Initials())
            host.Pick("Cmb_Nivel", "Primaria")
            Assert.Equal({"1PA", "2PA"}, host.Items("Cmb_Curso"))
            Assert.Equal("AB", host.Initials())
        End Using
    End Sub

    <Fact>
    Public Sub SearchingACourseFindsItsStudents()
        Using host As New Host
            host.Pick("Cmb_Turno", "Tarde")
            host.Pick("Cmb_Curso", "2SA")
            Assert.Equal({"FLORES MENDEZ ANA", "HUANCA QUISPE ROSA"}, host.Cells())
            ' The CURSO column holds the searched course on every row.
            Assert.Equal({"2SA", "2SA"}, host.Cells("CURSO"))
            host.EnterText("Txt_Nombres", "luis")
            ' As with the shift button, the "luis" text is ignored and the course's own two
            ' students come back.
            host.Press("Btn_Curso")
            Assert.Equal("FH", host.Initials())
        End Using
    End Sub

    <Fact>
    Public Sub SearchingAWholeLevelFindsTheStudentsOfItsActiveCourses()
        Using host As New Host
            host.Pick("Cmb_Nivel", "Secundaria")
            ' The level button searches every listed course of the level together. For example,
            ' Secundaria's three courses give D, E, F and H, while picking the level alone gave
            ' only the first course's D.
            host.Press("Btn_Nivel")
            Assert.Equal("DEFH", host.Initials())
            host.Pick("Cmb_Nivel", "Primaria")
            ' Calling the method directly matches pressing the button: Primaria's two courses give
            ' A, B and C.
            host.Panel.Buscar_AlumnosNivel()
            Assert.Equal("ABC", host.Initials())
            host.Pick("Cmb_Nivel", "Inicial")
            ' Inicial leaves the same ABC as the previous Primaria search.
            host.Press("Btn_Nivel")
            Assert.Equal("ABC", host.Initials())
        End Using
    End Sub

    <Fact>
    Public Sub SearchByDbCodeFindsTheCodesThatContainTheText()
        Using host As New Host
            ' The DB code search matches codes that contain the text anywhere, so "BV-10" finds
            ' three codes and "2203" finds H.
            host.EnterText("Txt_SearchCodDB", "BV-10")
            Assert.Equal({"BV-1001", "BV-1002", "BV-1013"}, host.Cells("CODDB"))
            host.Find(Of TextBox)("Txt_SearchCodDB").Text = "2203"
            host.Press("Btn_CodBELVENOR")
            Assert.Equal("H", host.Initials())
            ' A quote in the code text yields zero results rather than an exception.
            host.Panel.Buscar_CodBELVENOR("o'3")
            Assert.Equal(0, host.Panel.NumberFound)
        End Using
    End Sub

    <Fact>
    Public Sub SearchByCodeTypeSearchesThatCodeAndIndistintoNothing()
        Using host As New Host
            ' Each code type searches only its own code column, and the text may be a leading part
            ' of a longer code, as "BN-88" finds D, F and H.
            host.Pick("Cmb_TipoCod", "Rude")
            host.EnterText("Txt_SearchTipoCod", "RU-50")
            Assert.Equal("AB", host.Initials())
            host.Pick("Cmb_TipoCod", "Banco")
            host.EnterText("Txt_SearchTipoCod", "BN-88")
            Assert.Equal("DFH", host.Initials())
            host.Pick("Cmb_TipoCod", "C.I.")
            host.EnterText("Txt_SearchTipoCod", "6300444")
            Assert.Equal("D", host.Initials())
            host.Pick("Cmb_TipoCod", "Pasaporte")
            host.Find(Of TextBox)("Txt_SearchTipoCod").Text = "PA-900"
            host.Press("Btn_CodTipo")
            Assert.Equal("AD", host.Initials())
            ' With "Indistinto" the button searches nothing, so the grid keeps the Pasaporte
            ' result AD even though "RU" would match Rude codes.
            host.Pick("Cmb_TipoCod", "Indistinto")
            host.Find(Of TextBox)("Txt_SearchTipoCod").Text = "RU"
            host.Press("Btn_CodTipo")
            Assert.Equal("AD", host.Initials())
        End Using
    End Sub

    <Fact>
    Public Sub SearchByDateRangeIncludesBothEnds()
        Using host As New Host
            ' Both range bounds are inclusive, and "Inscripción" is the default date type.
            host.Find(Of DateTimePicker)("DTP_Desde").Value = New Date(2025, 1, 10)
            host.Find(Of DateTimePicker)("DTP_Hasta").Value = New Date(2025, 1, 20)
            host.Press("Btn_Fecha")
            Assert.Equal("ACE", host.Initials())
            ' Switching the date type to "Nacimiento" makes the same button compare birth dates
            ' instead.
            host.Pick("Cmb_TipoFecha", "Nacimiento")
            host.Find(Of DateTimePicker)("DTP_Desde").Value = New Date(2014, 5, 1)
            host.Find(Of DateTimePicker)("DTP_Hasta").Value = New Date(2015, 5, 3)
            host.Press("Btn_Fecha")
            Assert.Equal("AC", host.Initials())
        End Using
    End Sub

    <Fact>
    Public Sub SearchByConditionsAloneFindsEveryStudentThatMeetsThem()
        Using host As New Host
            ' With every condition at index 0, all eight students come back in name order.
            host.Press("Btn_SearchAllConditions")
            Assert.Equal("ABCDEFGH", host.Initials())
            host.Panel.Cmb_CondGenero.SelectedIndex = 1
            host.Press("Btn_SearchAllConditions")
            Assert.Equal("ADFH", host.Initials())
        End Using
    End Sub

    ''' <summary>
    ''' Index 1 and index 2 of each two-way condition split the eight students between them. Each
    ''' Antiguedad index from 3 to 7 picks exactly one student.
    ''' </summary>
    <Theory>
    <InlineData("Cmb_CondActivos", 1, "ABDEGH")>
    <InlineData("Cmb_CondActivos", 2, "CF")>
    <InlineData("Cmb_CondGenero", 2, "BCEG")>
    <InlineData("Cmb_CondAntiguedad", 1, "ACGH")>
    <InlineData("Cmb_CondAntiguedad", 2, "BDEF")>
    <InlineData("Cmb_CondAntiguedad", 3, "A")>
    <InlineData("Cmb_CondAntiguedad", 4, "C")>
    <InlineData("Cmb_CondAntiguedad", 5, "D")>
    <InlineData("Cmb_CondAntiguedad", 6, "E")>
    <InlineData("Cmb_CondAntiguedad", 7, "B")>
    <InlineData("Cmb_CondPromovidos", 1, "ABDFG")>
    <InlineData("Cmb_CondPromovidos", 2, "CEH")>
    <InlineData("Cmb_CondPromovidosAct", 1, "ACDFH")>
    <InlineData("Cmb_CondPromovidosAct", 2, "BEG")>
    <InlineData("Cmb_TipoPago", 1, "ABEG")>
    <InlineData("Cmb_TipoPago", 2, "CDH")>
    Public Sub EachConditionNarrowsEverySearch(ByVal combo As String, ByVal index As Integer, ByVal found As String)
        Using host As New Host
            host.Find(Of ComboBox)(combo).SelectedIndex = index
            host.Press("Btn_SearchAllConditions")
            Assert.Equal(found, host.Initials())
            ' The conditions stay in force for a later name search. C and G are the two students
            ' without "an" in their names (compare ABDEFH in the results test). So, for example,
            ' TipoPago 2 gives CDH alone and DH with "an".
            host.EnterText("Txt_Nombres", "an")
            Assert.Equal(found.Replace("C", "").Replace("G", ""), host.Initials())
        End Using
    End Sub

    ''' <summary>
    ''' "N.Completo" and "Ap.Paterno" give the same order, because the full name begins with the
    ''' paternal surname.
    ''' </summary>
    <Theory>
    <InlineData("N.Completo", "ABCDEFGH")>
    <InlineData("Ap.Paterno", "ABCDEFGH")>
    <InlineData("Ap.Materno", "CDABGFHE")>
    <InlineData("Nombres", "FAEBCGHD")>
    Public Sub EachOrderSortsTheResults(ByVal order As String, ByVal found As String)
        Using host As New Host
            host.Pick("Cmb_Orden", order)
            host.Press("Btn_SearchAllConditions")
            Assert.Equal(found, host.Initials())
        End Using
    End Sub

    <Fact>
    Public Sub ResultsShowCountsColumnsAndColours()
        Using host As New Host
            host.EnterText("Txt_Nombres", "an")
            ' Of the six rows found, two count as old students and four as new, and the three
            ' boxes show these counts as text.
            Assert.Equal("ABDEFH", host.Initials())
            Assert.Equal(6, host.Panel.NumberFound)
            Assert.Equal("6", host.Find(Of TextBox)("Txt_Encontrados").Text)
            Assert.Equal("2", host.Find(Of TextBox)("Txt_Antiguos").Text)
            Assert.Equal("4", host.Find(Of TextBox)("Txt_Nuevos").Text)
            ' By default only these four columns are visible. N numbers the rows from 1 in grid
            ' order.
            Assert.Equal({"SEL", "N", "NOMBRE COMPLETO", "CURSO"}, host.Grid.Columns.Cast(Of DataGridViewColumn).Where(Function(c) c.Visible).Select(Function(c) c.Name))
            Assert.Equal({"1", "2", "3", "4", "5", "6"}, host.Cells("N"))
            Assert.Equal(250, host.Grid.Columns("NOMBRE COMPLETO").Width)
            ' In this data row 1 is drawn gold on dark blue in bold underline, and row 4
            ' orange-red on brown across its cells. Row 5 keeps a white background.
            Dim newAndActive As DataGridViewCellStyle = host.Style(1, "NOMBRE COMPLETO")
            Assert.Equal(Color.Gold, newAndActive.BackColor)
            Assert.Equal(Color.DarkBlue, newAndActive.ForeColor)
            Assert.Equal(FontStyle.Bold Or FontStyle.Underline, newAndActive.Font.Style)
            Dim inactive As DataGridViewCellStyle = host.Style(4, "CURSO")
            Assert.Equal(Color.OrangeRed, inactive.BackColor)
            Assert.Equal(Color.Brown, inactive.ForeColor)
            Assert.Equal(Color.White, host.Style(5, "N").BackColor)

            ' Reduced format takes effect on the next search. It narrows the grid to 308 and the
            ' name column from 250 to 200.
            host.Panel.RWReducedFormat = True
            host.EnterText("Txt_Nombres", "an")
            Assert.Equal(308, host.Panel.GridEX1.Width)
            Assert.Equal(200, host.Grid.Columns("NOMBRE COMPLETO").Width)
        End Using
    End Sub

    <Fact>
    Public Sub ClickingARowMarksItShowsTheStudentAndTellsTheHost()
        Using host As New Host
            Dim clicks As Integer = 0
            ' ClickGridEX is raised on every row click, including one that deselects.
            AddHandler host.Panel.ClickGridEX, Sub() clicks += 1
            host.EnterText("Txt_Nombres", "an")
            ' A click sets SEL on that row only and fills the name, DB code, bank code and course
            ' boxes from the row. Txt_DatosClick gets the clicked cell, which by default is the
            ' name. The old-student combo shows the row's status, with a colour beside it.
            host.ClickRow(2)
            Assert.Equal(1, clicks)
            Assert.Equal({"False", "False", "True", "False", "False", "False"}, host.Cells("SEL"))
            Assert.Equal("DIAZ BELTRAN SOFIA", host.Find(Of TextBox)("Txt_NameSelect").Text)
            Assert.Equal("DIAZ BELTRAN SOFIA", host.Find(Of TextBox)("Txt_DatosClick").Text)
            Assert.Equal("BV-2001", host.Find(Of TextBox)("Txt_CODDB").Text)
            Assert.Equal("BN-88001", host.Find(Of TextBox)("Txt_CodBanco").Text)
            Assert.Equal("1SA", host.Find(Of TextBox)("Txt_CursoClick").Text)
            Assert.True(host.Find(Of CheckBox)("Chk_Efectivo").Checked)
            Assert.Equal("Nuevo reincorporado", host.Find(Of ComboBox)("Cmb_SelAntiguedad").Text)
            Assert.Equal(Color.DarkOrange, host.Find(Of TextBox)("Txt_SelAntiguedad").BackColor)
            Assert.Equal("BV-2001", host.Panel.RWCodBELVENOR)
            Assert.Equal("1SA", host.Panel.RWCurso)

            ' A click on column 3 copies the CURSO value to Txt_DatosClick. A second row adds to
            ' the selection, so the count becomes 2 and Cmb_Selecteds lists both in click order.
            host.ClickRow(4, 3)
            Assert.Equal("2SA", host.Find(Of TextBox)("Txt_DatosClick").Text)
            Assert.False(host.Find(Of CheckBox)("Chk_Efectivo").Checked)
            Assert.Equal("2", host.Find(Of TextBox)("Txt_NumSelect").Text)
            Assert.Equal({"DIAZ BELTRAN SOFIA", "FLORES MENDEZ ANA"}, host.Items("Cmb_Selecteds"))

            ' Clicking a selected row again clears its SEL and removes it from Cmb_Selecteds, and
            ' the event still fires, for three clicks in all.
            host.ClickRow(2)
            Assert.Equal(3, clicks)
            Assert.Equal("False", host.Cells("SEL")(2))
            Assert.Equal({"FLORES MENDEZ ANA"}, host.Items("Cmb_Selecteds"))

            ' BorrarEscogido empties the chosen code and name and sets the shown count to 0.
            host.Panel.BorrarEscogido()
            Assert.Equal("", host.Panel.RWCodBELVENOR)
            Assert.Equal("", host.Find(Of TextBox)("Txt_NameSelect").Text)
            Assert.Equal("0", host.Find(Of TextBox)("Txt_NumSelect").Text)
        End Using
    End Sub

    <Fact>
    Public Sub ASingleResultIsPickedByItselfAndASearchThatFindsNothingClearsIt()
        Using host As New Host
            Dim clicks As Integer = 0
            AddHandler host.Panel.ClickGridEX, Sub() clicks += 1
            ' When a search finds exactly one row, the panel selects it itself and raises
            ' ClickGridEX, with no click made.
            host.EnterText("Txt_Nombres", "cruz alvarez")
            Assert.Equal(1, clicks)
            Assert.Equal({"True"}, host.Cells("SEL"))
            Assert.Equal("BV-1013", host.Panel.RWCodBELVENOR)
            Assert.Equal("2PA", host.Panel.RWCurso)
            Assert.Equal("1", host.Find(Of TextBox)("Txt_NumSelect").Text)

            ' A search that finds nothing clears the grid, the chosen code, the code box and the
            ' selection count.
            host.EnterText("Txt_Nombres", "zzz")
            Assert.Equal(0, host.Panel.NumberFound)
            Assert.Empty(host.Cells())
            Assert.Equal("", host.Panel.RWCodBELVENOR)
            Assert.Equal("", host.Find(Of TextBox)("Txt_CODDB").Text)
            Assert.Equal("0", host.Find(Of TextBox)("Txt_NumSelect").Text)
        End Using
    End Sub

    <Fact>
    Public Sub TheCopyButtonsPutTheTextOnTheClipboard()
        Using host As New Host
            ' The clipboard is seeded so the test can show that copying with nothing selected
            ' writes an empty text over it.
            Clipboard.SetText("old")
            host.Find(Of Button)("Btn_CopyCodBanco").PerformClick()
            Assert.Equal("", Clipboard.GetText())
            host.EnterText("Txt_Nombres", "cruz alvarez")
            host.Find(Of Button)("Btn_CopyCodDB").PerformClick()
            Assert.Equal("BV-1013", Clipboard.GetText())
            host.Find(Of Button)("Btn_CopyCodBanco").PerformClick()
            Assert.Equal("BN-77013", Clipboard.GetText())
            ' Btn_CopyClick copies whatever cell was last clicked, here the course in column 3.
            host.ClickRow(0, 3)
            host.Find(Of Button)("Btn_CopyClick").PerformClick()
            Assert.Equal("2PA", Clipboard.GetText())
        End Using
    End Sub

    <Fact>
    Public Sub TheFieldChooserShowsAndHidesColumns()
        Using host As New Host
            host.EnterText("Txt_Nombres", "an")
            ' The chooser lists every grid column, and its checked items are exactly the visible
            ' ones.
            Dim chooser As CheckedListBox = host.Chooser
            Assert.Equal(host.Grid.Columns.Count, chooser.Items.Count)
            Assert.Equal({"SEL", "N", "NOMBRE COMPLETO", "CURSO"}, chooser.CheckedItems.Cast(Of String))
            chooser.SetItemChecked(chooser.Items.IndexOf("CODDB"), True)
            chooser.SetItemChecked(chooser.Items.IndexOf("N"), False)
            Assert.True(host.Grid.Columns("CODDB").Visible)
            Assert.False(host.Grid.Columns("N").Visible)
            ' A column shown through the chooser can be clicked like any other. The click still
            ' selects the row and fills the name box.
            chooser.SetItemChecked(chooser.Items.IndexOf("Telf.Padre"), True)
            host.ClickRow(1, host.Grid.Columns("Telf.Padre").Index)
            Assert.Equal("BELTRAN DIAZ LUIS", host.Find(Of TextBox)("Txt_NameSelect").Text)
        End Using
    End Sub

    <Fact>
    Public Sub TheExcelReportWritesTheVisibleColumnsButSelWithEveryRow()
        Using host As New Host
            host.EnterText("Txt_Nombres", "beltran")
            Dim chooser As CheckedListBox = host.Chooser
            chooser.SetItemChecked(chooser.Items.IndexOf("CODDB"), True)
            ' The report goes to standard output, so Console.Out is swapped for a writer and
            ' restored in Finally even if the click throws.
            Dim sheet As New IO.StringWriter
            Dim output As IO.TextWriter = Console.Out
            Console.SetOut(sheet)
            Try
                host.Find(Of Button)("Btn_ReportXLS").PerformClick()
            Finally
                Console.SetOut(output)
            End Try
            ' The report writes one tab-separated header and one line per row. It has the visible
            ' columns in grid order, with SEL left out, and a column turned on in the chooser is
            ' included.
            Assert.Equal({"N" & vbTab & "NOMBRE COMPLETO" & vbTab & "CURSO" & vbTab & "CODDB",
                          "1" & vbTab & "BELTRAN DIAZ LUIS" & vbTab & "1PA" & vbTab & "BV-1002",
                          "2" & vbTab & "DIAZ BELTRAN SOFIA" & vbTab & "1SA" & vbTab & "BV-2001"},
                         sheet.ToString().TrimEnd().Split({Environment.NewLine}, StringSplitOptions.None))
        End Using
    End Sub

    <Fact>
    Public Sub TheConnectionPropertiesSendTheNextQueryElsewhere()
        ' Starts a second server on that port. For the name "an" it returns no rows, which shows
        ' where the query went.
        Database.Start(14330)
        Using host As New Host
            ' The new server name is used by the very next query, with no reopening of the panel.
            host.Panel.RWSERVER_NAME = "localhost,14330"
            Try
                host.EnterText("Txt_Nombres", "an")
                Assert.Equal(0, host.Panel.NumberFound)
            Finally
                ' Restored in Finally so a failing assert cannot leave the panel, or later tests,
                ' pointed at the second server.
                host.Panel.RWSERVER_NAME = "(local)"
            End Try
            host.EnterText("Txt_Nombres", "an")
            Assert.Equal(6, host.Panel.NumberFound)
        End Using
    End Sub

End Class
