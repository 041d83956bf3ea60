-- MyConsulta: esquema, consultas guardadas y filas iniciales
-- Tablas
CREATE TABLE agenda_medicos (Id_Medico COUNTER PRIMARY KEY, C_Medico LONG, nombre TEXT(50), NombreCorto TEXT(10), clave TEXT(20), ControlUsuario YESNO DEFAULT 0, agendacitas YESNO DEFAULT 0, Recetas YESNO DEFAULT 0, SoloFiliacion YESNO DEFAULT 0, PermitirMantenimiento YESNO DEFAULT 0, PrimeraTabla TEXT(50), TablasAcceso TEXT, especialidad TEXT(50), colegiado TEXT(20), nif TEXT(15), direccion TEXT(55), cp TEXT(10), localidad TEXT(45), telefono TEXT(50), fax TEXT(50), Historial MEMO);
CREATE TABLE confi_vertical (id COUNTER PRIMARY KEY, tipo TEXT(20), grupo TEXT(50), clave TEXT(100), valor1 MEMO, valor2 TEXT, por_defecto TEXT, comentario TEXT);
CREATE TABLE Confi_Horizontal (estacion COUNTER PRIMARY KEY, NombrePC TEXT(64), UsaMensajeriaUDP INTEGER, supernotas MEMO, ImpresoraRecetas TEXT(100), Xrecetas SINGLE DEFAULT 0, Yrecetas SINGLE DEFAULT 0, NombrePCpreferidoUDP TEXT(64));
CREATE TABLE agenda_setup (Id_Agenda_Setup COUNTER PRIMARY KEY, C_Medico INTEGER, C_Agenda INTEGER, Agenda TEXT(50), cp LONG DEFAULT 0, HoraC1 TEXT(5), HoraF1 TEXT(5), Intervalo1 INTEGER DEFAULT 15, HoraC2 TEXT(5), HoraF2 TEXT(5), Intervalo2 INTEGER DEFAULT 15, HoraExcluida11 TEXT(5), HoraExcluida12 TEXT(5), HoraExcluida13 TEXT(5), HoraExcluida14 TEXT(5), HoraExcluida15 TEXT(5), HoraExcluida21 TEXT(5), HoraExcluida22 TEXT(5), HoraExcluida23 TEXT(5), HoraExcluida24 TEXT(5), HoraExcluida25 TEXT(5), SaltarLunes YESNO DEFAULT 0, SaltarMartes YESNO DEFAULT 0, SaltarMiercoles YESNO DEFAULT 0, SaltarJueves YESNO DEFAULT 0, SaltarViernes YESNO DEFAULT 0, SaltarSabados YESNO DEFAULT 0, SaltarDomingos YESNO DEFAULT 0, Franja1 TEXT(5), Franja2 TEXT(5), Franja3 TEXT(5));
CREATE TABLE agenda_citacion (IDcita COUNTER PRIMARY KEY, fecha DATETIME, hora TEXT(10), C_Medico INTEGER, C_Agenda INTEGER, cp LONG DEFAULT 0, Id_Documento LONG DEFAULT 0, Nombre TEXT(50), MotivoC TEXT(50), EstadoFinal TEXT(10), final INTEGER DEFAULT 0, ColorLed LONG DEFAULT 0, Telefono TEXT(50), movil TEXT(15), TipoConsulta TEXT(50), Aseguradora TEXT(50), Notas MEMO, primeravez YESNO DEFAULT 0, sms INTEGER NOT NULL DEFAULT 0);
CREATE TABLE agenda_festivos (id_festivo COUNTER PRIMARY KEY, fecha DATETIME, motivo TEXT(50), nombre TEXT(50));
CREATE TABLE agenda_listaEspera (Id_ListaEspera COUNTER PRIMARY KEY, nombre TEXT(50), motivoC TEXT(50), fecha DATETIME, hora TEXT(10));
CREATE TABLE paciente (cp COUNTER PRIMARY KEY, hc LONG DEFAULT 0, HCanterior TEXT(20), nif TEXT(15), cif TEXT(15), nombre TEXT(50), fechaN DATETIME, direccion TEXT(55), cpostal TEXT(10), localidad TEXT(45), provincia TEXT(25), profesion TEXT(50), correoe TEXT(50), telefono TEXT(50), movil TEXT(15), aseguradora TEXT(50), notas MEMO, alerta1 TEXT, alerta2 TEXT, alerta3 TEXT, alerta4 TEXT, antecedentes MEMO, Medicacion_Actual MEMO, Antecedentes_Personales MEMO, Antecedentes_Familiares MEMO, datos_biologicos MEMO);
CREATE TABLE visitasG (c_Vg COUNTER PRIMARY KEY, cp LONG, fechaC DATETIME, MotivoC TEXT, Reconocimiento MEMO, Diagnostico MEMO, Tratamiento MEMO, Sin_acentos MEMO);
CREATE TABLE medicinaG (Id_MedicinaG COUNTER PRIMARY KEY, cp LONG, Fecha DATETIME, Motivo_Consulta MEMO, Exploracion MEMO, Pruebas_Complementarias MEMO, Diagnostico MEMO, Tratamiento MEMO);
CREATE TABLE medicinaG_evolucion (id_evolucion COUNTER PRIMARY KEY, Id_MedicinaG LONG, fecha DATETIME, evolucion MEMO, tratamiento MEMO);
CREATE TABLE psiquiatria (ID_psiquiatria COUNTER PRIMARY KEY, cp LONG, Fecha DATETIME, Motivo_Consulta MEMO, Exploracion_PsicoPatologica MEMO, Pruebas_Complementarias MEMO, Diagnostico MEMO, Juicio_Clinico MEMO, Plan_Terapeutico MEMO, Tratamiento_Farmacologico MEMO);
CREATE TABLE psiquiatria_evolucion (id_evolucion COUNTER PRIMARY KEY, id_psiquiatria LONG, fecha DATETIME, evolucion MEMO, tratamiento MEMO);
CREATE TABLE ecografia (ID_Ecografia COUNTER PRIMARY KEY, cp LONG, Fecha DATETIME, Motivo_Consulta MEMO, Exploracion MEMO, Conclusion MEMO);
CREATE TABLE radiologia (ID_Radiologia COUNTER PRIMARY KEY, cp LONG, Fecha DATETIME, Motivo_Consulta MEMO, Exploracion MEMO, Conclusion MEMO);
CREATE TABLE asociados (id_asociado COUNTER PRIMARY KEY, fecha DATETIME, ruta TEXT(255), tabla TEXT(50), descripcion TEXT(255), cp LONG, id LONG DEFAULT 0);
CREATE TABLE imagenes (id_imagen COUNTER PRIMARY KEY, cp LONG, c_vg LONG DEFAULT 0, nombre TEXT(255), tabla TEXT(50), observaciones MEMO);
CREATE TABLE medidas (id_Medida COUNTER PRIMARY KEY, cp LONG, fecha DATETIME, medida CURRENCY DEFAULT 0, id_documento LONG DEFAULT 0);
CREATE TABLE medicamentos (Id_medicamento COUNTER PRIMARY KEY, [Nombre Comercial] TEXT(255), Posologia TEXT, [Otras Caracteristicas] TEXT, [Datos Tecnicos] MEMO, Multibusqueda TEXT, RMO INTEGER DEFAULT 0, [modo de empleo] TEXT);
CREATE TABLE recetas (id COUNTER PRIMARY KEY, medicamento TEXT(255), numEnvases TEXT(2), duraciontratamiento TEXT(20), psologia TEXT(20), unidades TEXT(2), pauta TEXT(20), informacionalfarmaceutico TEXT(255), instruccionesPaciente TEXT(255), diagnostico TEXT, notas TEXT, ro INTEGER DEFAULT 0);
CREATE TABLE medicamentos_recetados (id COUNTER PRIMARY KEY, cp LONG, fecha DATETIME, medicamento TEXT);
CREATE TABLE opciones_predefinidas (Id COUNTER PRIMARY KEY, ventana TEXT(50), campo TEXT(50), descripcion TEXT, grupo TEXT(50));
CREATE TABLE t_ats (id COUNTER PRIMARY KEY, cp LONG);
CREATE TABLE t_estetica (id COUNTER PRIMARY KEY, cp LONG);
CREATE TABLE [t_lase alejandrita] (id COUNTER PRIMARY KEY, cp LONG);
CREATE TABLE [t_lase neodimio] (id COUNTER PRIMARY KEY, cp LONG);
-- Consultas guardadas
CREATE VIEW V_OCUPACION AS SELECT C_Medico, C_Agenda, fecha, COUNT(IDcita) AS total FROM agenda_citacion WHERE Nombre <> '' GROUP BY C_Medico, C_Agenda, fecha;
CREATE VIEW V_QUE_DIA_TENGO_CITA AS SELECT C.IDcita, S.Agenda, C.fecha, C.hora, C.Nombre, C.MotivoC FROM agenda_citacion AS C INNER JOIN agenda_setup AS S ON C.C_Medico = S.C_Medico AND C.C_Agenda = S.C_Agenda WHERE Year(C.fecha) > 1900 AND C.Nombre <> '';
CREATE VIEW v_pacientes_por_patologias AS SELECT P.cp, V.c_Vg, V.MotivoC, P.nombre, P.cpostal, P.direccion, V.Reconocimiento, V.Diagnostico, V.Tratamiento FROM paciente AS P INNER JOIN visitasG AS V ON P.cp = V.cp;
-- Filas iniciales
INSERT INTO agenda_medicos (Id_Medico, C_Medico, nombre, NombreCorto, clave, colegiado, especialidad, ControlUsuario, agendacitas, Recetas, PermitirMantenimiento, PrimeraTabla, TablasAcceso) VALUES (1, 1, 'Dr. Julio Ferrer Ejemplo', 'JF', '', '9900001', 'Medicina General', -1, -1, -1, -1, 'VISITASG', 'TODAS');
INSERT INTO agenda_medicos (Id_Medico, C_Medico, nombre, NombreCorto, clave, colegiado, especialidad, ControlUsuario, agendacitas, Recetas, PermitirMantenimiento, PrimeraTabla, TablasAcceso) VALUES (2, 2, 'Dr. Pablo Ortiz Ejemplo', 'PO', '', '9900002', 'Medicina General', 0, -1, -1, 0, 'VISITASG', 'TODAS');
INSERT INTO agenda_setup (C_Medico, C_Agenda, Agenda, HoraC1, HoraF1, HoraC2, HoraF2, SaltarSabados, SaltarDomingos, Franja1, Franja2, Franja3) VALUES (1, 1, 'CONSULTA', '09:00', '14:00', '16:00', '20:00', -1, -1, '09:00', '12:00', '16:00');
INSERT INTO agenda_setup (C_Medico, C_Agenda, Agenda, HoraC1, HoraF1, HoraC2, HoraF2, SaltarSabados, SaltarDomingos, Franja1, Franja2, Franja3) VALUES (2, 1, 'CONSULTA', '09:00', '14:00', '16:00', '20:00', -1, -1, '09:00', '12:00', '16:00');
INSERT INTO confi_vertical (grupo, clave, valor1) VALUES ('', 'COLOR FONDO PSIQUIATRIA', '-744448');
INSERT INTO paciente (hc, nombre, nif, fechaN) VALUES (1, 'AAAAAAA PACIENTE DE PRUEBAS', '00000000T', #11/26/1960#);
INSERT INTO medicamentos ([Nombre Comercial], Posologia, RMO) VALUES ('MEDICAMENTO DE PRUEBAS', '1-0-1', 1);
