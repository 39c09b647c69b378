-- Mensajes.mdb (in MIRutaECE), internal messages between workstations (GrabaMensaje, Declaraciones.18.vb).
CREATE TABLE Mensajes (de TEXT COLLATE NOCASE, fecha DATETIME, mensaje MEMO COLLATE NOCASE, para TEXT COLLATE NOCASE, nombre TEXT COLLATE NOCASE);
