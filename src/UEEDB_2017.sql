-- Schema of the school database UEEDB_2017 that UC_SearchStudent reads: the tables and columns its queries name.
-- Dates are datetime, written dd/MM/yyyy as the date search sends them, for a server whose date format is dmy.
CREATE TABLE IDFuerza (
    ID int NOT NULL PRIMARY KEY,
    IDFuerza int NOT NULL,
    Fuerza nvarchar(50) NOT NULL,
    MontoFuerza float NOT NULL,
    Active bit NOT NULL
);
CREATE TABLE IDAntiguedad (
    IDAntiguedad int NOT NULL PRIMARY KEY,
    Descrip nvarchar(50) NOT NULL,
    IDOrden int NOT NULL,
    active bit NOT NULL
);
CREATE TABLE IDNivel (
    ID int NOT NULL PRIMARY KEY,
    Descrip nvarchar(50) NOT NULL,
    IDOrden int NOT NULL
);
CREATE TABLE DetalleCurso (
    ID int NOT NULL PRIMARY KEY,
    Curso nvarchar(10) NOT NULL,
    IDTurno char(1) NOT NULL, -- M, T or N: the first letter of the shift
    IDNivel int NOT NULL,
    active bit NOT NULL
);
CREATE TABLE DatosAlumno (
    Contador int NOT NULL PRIMARY KEY,
    Selected bit NOT NULL DEFAULT 0,
    NombreCompleto nvarchar(150) NOT NULL,
    Nombres nvarchar(60) NOT NULL,
    APaterno nvarchar(40) NOT NULL,
    AMaterno nvarchar(40) NOT NULL,
    CURSO nvarchar(10) NOT NULL,
    CodBELVENOR nvarchar(20) NOT NULL,
    CodBANCO nvarchar(20) NOT NULL,
    CodRUDE nvarchar(20),
    CI nvarchar(20),
    PASAPORTE nvarchar(20),
    IDFuerza int NOT NULL,
    Dir_Telefono nvarchar(20),
    DatPa_Telf nvarchar(20),
    DatMa_Telf nvarchar(20),
    Dir_Zona nvarchar(50),
    Dir_AvCalle nvarchar(80),
    Dir_NumVivienda nvarchar(10),
    FechaNac datetime,
    FechaInscripcion datetime,
    NumInscripcion int,
    IDAntiguedad int NOT NULL,
    IDPromovidoANT int,
    IDPromovidoACT int,
    efectivo bit NOT NULL,
    MATRICULA nvarchar(20),
    NIT nvarchar(20),
    RazonSocial nvarchar(100),
    Sexo char(1), -- F or M
    CursoAnt nvarchar(10),
    emaile nvarchar(100),
    emailp nvarchar(100),
    emailm nvarchar(100)
);
