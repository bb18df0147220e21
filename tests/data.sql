-- The tests' students, courses and lists; the example host may load it too.
INSERT INTO IDFuerza (ID, IDFuerza, Fuerza, MontoFuerza, Active) VALUES
 (1, 10, 'Normal', 500, 1), (2, 20, 'Beca', 0, 1), (3, 30, 'Convenio', 250, 0);
INSERT INTO IDAntiguedad (IDAntiguedad, Descrip, IDOrden, active) VALUES
 (0, 'Antiguo sin reserva', 3, 1), (1, 'Nuevo inscrito', 8, 1), (2, 'Nuevo reincorporado', 6, 1),
 (3, 'Nuevo con traspaso', 5, 1), (4, 'Nuevo preinscrito', 7, 1), (5, 'Antiguo retirado', 4, 0),
 (6, 'Antiguo con reserva', 1, 1), (7, 'Antiguo observado', 2, 1);
INSERT INTO IDNivel (ID, Descrip, IDOrden) VALUES (1, 'Secundaria', 2), (2, 'Primaria', 1), (3, 'Inicial', 3);
INSERT INTO DetalleCurso (ID, Curso, IDTurno, IDNivel, active) VALUES
 (1, '1PA', 'M', 2, 1), (2, '2PA', 'M', 2, 1), (3, '3PA', 'M', 2, 0),
 (4, '1SA', 'T', 1, 1), (5, '2SA', 'T', 1, 1), (6, '1SN', 'N', 1, 1);
INSERT INTO DatosAlumno (Contador, NombreCompleto, Nombres, APaterno, AMaterno, CURSO, CodBELVENOR, CodBANCO,
 CodRUDE, CI, PASAPORTE, IDFuerza, Dir_Telefono, FechaNac, FechaInscripcion, IDAntiguedad, IDPromovidoANT,
 IDPromovidoACT, efectivo, Sexo, emaile, emailp, emailm) VALUES
 (1, 'ALVAREZ CRUZ ANA MARIA', 'ANA MARIA', 'ALVAREZ', 'CRUZ', '1PA', 'BV-1001', 'BN-77001', 'RU-501', '4100111', 'PA-9001', 10, '2223344', '03/05/2015', '10/01/2025', 6, 1, 1, 1, 'F', 'ana.alvarez@mail.bo', NULL, NULL),
 (2, 'BELTRAN DIAZ LUIS', 'LUIS', 'BELTRAN', 'DIAZ', '1PA', 'BV-1002', 'BN-77002', 'RU-502', '4100222', NULL, 10, NULL, '12/08/2015', '09/01/2025', 1, 1, 0, 1, 'M', NULL, 'papa.beltran@mail.bo', NULL),
 (3, 'CRUZ ALVAREZ PEDRO', 'PEDRO', 'CRUZ', 'ALVAREZ', '2PA', 'BV-1013', 'BN-77013', 'RU-613', '5200333', NULL, 20, '2456789', '01/05/2014', '20/01/2025', 0, 0, 1, 0, 'M', NULL, NULL, 'mama.cruz@mail.bo'),
 (4, 'DIAZ BELTRAN SOFIA', 'SOFIA', 'DIAZ', 'BELTRAN', '1SA', 'BV-2001', 'BN-88001', 'RU-701', '6300444', 'PA-9004', 20, NULL, '05/01/2010', '21/01/2025', 2, 1, 1, 1, 'F', NULL, NULL, NULL),
 (5, 'ESPINOZA ROCA JUAN', 'JUAN', 'ESPINOZA', 'ROCA', '1SN', 'BV-3001', 'BN-99001', 'RU-801', '7400555', NULL, 10, NULL, '28/02/2008', '15/01/2025', 4, 0, 0, 1, 'M', NULL, NULL, NULL),
 (6, 'FLORES MENDEZ ANA', 'ANA', 'FLORES', 'MENDEZ', '2SA', 'BV-2102', 'BN-88102', 'RU-702', '6300666', NULL, 30, NULL, '14/07/2009', '02/02/2025', 3, 1, 1, 0, 'F', NULL, NULL, NULL),
 (7, 'GOMEZ LUNA RAUL', 'RAUL', 'GOMEZ', 'LUNA', '3PA', 'BV-1203', 'BN-77203', 'RU-603', '5200777', NULL, 10, NULL, '30/11/2013', '05/01/2025', 7, 1, 0, 1, 'M', NULL, NULL, NULL),
 (8, 'HUANCA QUISPE ROSA', 'ROSA', 'HUANCA', 'QUISPE', '2SA', 'BV-2203', 'BN-88203', 'RU-703', '6300888', NULL, 20, NULL, '19/03/2009', '11/02/2025', 5, 0, 1, 1, 'F', NULL, NULL, NULL);
