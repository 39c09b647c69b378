-- Schema of DBAfipWS.mdb, the library's log and access-ticket store (Persistencia.vb), as SQLite.
CREATE TABLE logsGetCAE (id INTEGER PRIMARY KEY AUTOINCREMENT, titulo TEXT, descripcion TEXT);
CREATE TABLE valoresSolicitudCAE (id INTEGER PRIMARY KEY AUTOINCREMENT, sign TEXT, token TEXT, cuit TEXT, puntoVenta INTEGER, tipoComprobante INTEGER, cbteDesde INTEGER, cbteHasta INTEGER, cbteFecha TEXT);
CREATE TABLE valoresRespuestaCAE (id INTEGER PRIMARY KEY AUTOINCREMENT, CAE TEXT, fechaVtoCAE TEXT);
CREATE TABLE valoresRespuestaCAEError (id INTEGER PRIMARY KEY AUTOINCREMENT, errorCode INTEGER, errorDesc TEXT);
CREATE TABLE ticketReqAcceso (id INTEGER PRIMARY KEY AUTOINCREMENT, ticketReqAcceso TEXT);
CREATE TABLE ticketAcceso (id INTEGER PRIMARY KEY AUTOINCREMENT, ticketAcceso TEXT);
CREATE TABLE ticketAccesoValores (id INTEGER PRIMARY KEY AUTOINCREMENT, uniqueId INTEGER, generationTime TEXT, expirationTime TEXT, service TEXT, token TEXT, sign TEXT);
