-- Externa.mdb, the company's database, as SQLite (applied with sqlite3; the DAO stand-in opens it under its .mdb name).
-- Dates are stored as the DAO stand-in stores them: text 'yyyy-MM-dd[ HH:mm:ss]' in DATETIME columns. Text compares without case, as in Jet.
CREATE TABLE FEmpres (nro VARCHAR(3) COLLATE NOCASE, nombre TEXT COLLATE NOCASE, cuit VARCHAR(13) COLLATE NOCASE, cuite VARCHAR(13) COLLATE NOCASE, rango TEXT COLLATE NOCASE, SqlServer TEXT COLLATE NOCASE, SqlDatabase TEXT COLLATE NOCASE, SqlUsuario TEXT COLLATE NOCASE, SqlPassword TEXT COLLATE NOCASE, direccion TEXT COLLATE NOCASE, telefonos TEXT COLLATE NOCASE, NombreE TEXT COLLATE NOCASE, MailE TEXT COLLATE NOCASE, MailS TEXT COLLATE NOCASE, num_oc INTEGER DEFAULT 0, num_op INTEGER DEFAULT 0, num_fo INTEGER DEFAULT 0, subdiario INTEGER, fechacierr DATETIME, CierreIVA INTEGER, FechaIVA DATETIME, mesactivo INTEGER, PH INTEGER DEFAULT 1, NoImportaCuits MEMO COLLATE NOCASE, SiImportaCuits MEMO COLLATE NOCASE, NoImportaCF INTEGER, ExcDet1 TEXT COLLATE NOCASE, ExcDet2 TEXT COLLATE NOCASE, ExcDet3 TEXT COLLATE NOCASE, ExcCta1 VARCHAR(2) COLLATE NOCASE, ExcCta2 VARCHAR(2) COLLATE NOCASE, ExcCta3 VARCHAR(2) COLLATE NOCASE, ExcDetSuc1 TEXT COLLATE NOCASE, ExcDetSuc2 TEXT COLLATE NOCASE, ExcDetSuc3 TEXT COLLATE NOCASE, ExcSuc1 VARCHAR(2) COLLATE NOCASE, ExcSuc2 VARCHAR(2) COLLATE NOCASE, ExcSuc3 VARCHAR(2) COLLATE NOCASE, TasaIVA DOUBLE, Factura INTEGER, Recibos INTEGER, OPago INTEGER, Remitos INTEGER, CatIva INTEGER, Ret_IVA INTEGER, RetGcias INTEGER, RetIB INTEGER, Ret_SUSS INTEGER, NoRegFuturo INTEGER, RG1361 INTEGER, CatStock INTEGER, StNegativo INTEGER, Lector INTEGER, VtaCdo INTEGER, CompraCdo INTEGER, AjStock INTEGER, ImpAjMan INTEGER, PerIVA INTEGER, PerIB INTEGER, PerGc INTEGER, ListaCosto INTEGER, RECE INTEGER, WSConsultaPadron INTEGER, DescUnif INTEGER, DetalleCompras INTEGER, TipoMail INTEGER, Leyenda TEXT COLLATE NOCASE, LeyendaME TEXT COLLATE NOCASE, NombrePresup TEXT COLLATE NOCASE, CBU TEXT COLLATE NOCASE);
CREATE TABLE ZUsuarios ("id" INTEGER PRIMARY KEY AUTOINCREMENT, Usuario TEXT COLLATE NOCASE UNIQUE, Contraseña TEXT COLLATE NOCASE);
CREATE TABLE ZPermisos (PUsuario TEXT COLLATE NOCASE, PModulo TEXT COLLATE NOCASE, PTipo TEXT COLLATE NOCASE, PObsNombre TEXT COLLATE NOCASE, PObsDetalle TEXT COLLATE NOCASE, UNIQUE (PUsuario, PModulo));
CREATE TABLE ZPC (id3 INTEGER PRIMARY KEY AUTOINCREMENT, "id" TEXT COLLATE NOCASE, id2 TEXT COLLATE NOCASE, maquina TEXT COLLATE NOCASE, UltimoAcceso DATETIME, RutaExe TEXT COLLATE NOCASE);
CREATE TABLE CCuenta (codigo VARCHAR(2) COLLATE NOCASE PRIMARY KEY, nombre TEXT COLLATE NOCASE, usa INTEGER DEFAULT 1, "memo" MEMO COLLATE NOCASE);
CREATE TABLE VCuenta (codigo VARCHAR(2) COLLATE NOCASE PRIMARY KEY, nombre TEXT COLLATE NOCASE, usa INTEGER DEFAULT 1, "memo" MEMO COLLATE NOCASE, CodAFIP TEXT COLLATE NOCASE);
CREATE TABLE FSucurs (codigo VARCHAR(2) COLLATE NOCASE PRIMARY KEY, nombre TEXT COLLATE NOCASE, usa INTEGER DEFAULT 1, "memo" MEMO COLLATE NOCASE, Depósito INTEGER DEFAULT 0);
CREATE TABLE VCobra (codigo VARCHAR(2) COLLATE NOCASE PRIMARY KEY, nombre TEXT COLLATE NOCASE, usa INTEGER DEFAULT 1, "memo" MEMO COLLATE NOCASE);
CREATE TABLE VVende (codigo VARCHAR(2) COLLATE NOCASE PRIMARY KEY, nombre TEXT COLLATE NOCASE, usa INTEGER DEFAULT 1, "memo" MEMO COLLATE NOCASE);
CREATE TABLE VGrupos (codigo VARCHAR(2) COLLATE NOCASE PRIMARY KEY, nombre TEXT COLLATE NOCASE, usa INTEGER DEFAULT 1);
CREATE TABLE VLista (codigo VARCHAR(2) COLLATE NOCASE PRIMARY KEY, nombre TEXT COLLATE NOCASE, usa INTEGER DEFAULT 1, formula TEXT COLLATE NOCASE);
CREATE TABLE FImpPag (codigo VARCHAR(2) COLLATE NOCASE PRIMARY KEY, nombre TEXT COLLATE NOCASE, tipo VARCHAR(1) COLLATE NOCASE, usa INTEGER DEFAULT 1, "memo" MEMO COLLATE NOCASE, "ME" INTEGER DEFAULT 0, ChDiferido INTEGER DEFAULT 0, CnWeb TEXT COLLATE NOCASE, Clave1 TEXT COLLATE NOCASE, Clave2 TEXT COLLATE NOCASE, Clave3 TEXT COLLATE NOCASE);
CREATE TABLE VTipoCo (codigo VARCHAR(3) COLLATE NOCASE PRIMARY KEY, nombre TEXT COLLATE NOCASE, condicion INTEGER, tipo INTEGER);
CREATE TABLE VTasIva (tasa DOUBLE UNIQUE, nombre TEXT COLLATE NOCASE, usa INTEGER DEFAULT 1);
CREATE TABLE VMonedas (codigo INTEGER PRIMARY KEY, nombre TEXT COLLATE NOCASE, valor DOUBLE, usa INTEGER DEFAULT 1, "memo" MEMO COLLATE NOCASE);
CREATE TABLE VPVtas (codigo VARCHAR(4) COLLATE NOCASE, tipocomp VARCHAR(3) COLLATE NOCASE, sucursal VARCHAR(2) COLLATE NOCASE DEFAULT '', detalle TEXT COLLATE NOCASE, vto DATETIME, imputacion VARCHAR(2) COLLATE NOCASE, usa INTEGER DEFAULT 1, PRIMARY KEY (codigo, tipocomp));
CREATE TABLE VTipoCl (tipo VARCHAR(2) COLLATE NOCASE PRIMARY KEY, concepto TEXT COLLATE NOCASE);
CREATE TABLE DGR (codigo VARCHAR(3) COLLATE NOCASE PRIMARY KEY, detalle TEXT COLLATE NOCASE);
CREATE TABLE CGcias (tipo VARCHAR(1) COLLATE NOCASE, concepto TEXT COLLATE NOCASE, minimos DOUBLE, tasas_i DOUBLE, tasas_ni DOUBLE, retmin_i DOUBLE, retmin_ni DOUBLE, hastaperiodo INTEGER, PRIMARY KEY (tipo, hastaperiodo));
CREATE TABLE CGcias2 (desde DOUBLE, hasta DOUBLE, pagara DOUBLE, mas_tasa DOUBLE, hastaperiodo INTEGER);
CREATE TABLE CCuit (cuit VARCHAR(13) COLLATE NOCASE PRIMARY KEY, proveedor VARCHAR(60) COLLATE NOCASE, tipo_prove VARCHAR(1) COLLATE NOCASE, inscripto VARCHAR(1) COLLATE NOCASE, iva VARCHAR(2) COLLATE NOCASE, domicilio TEXT COLLATE NOCASE, ciudad TEXT COLLATE NOCASE, email TEXT COLLATE NOCASE, telefonos TEXT COLLATE NOCASE, contacto TEXT COLLATE NOCASE, imputacion VARCHAR(2) COLLATE NOCASE, ib TEXT COLLATE NOCASE, vto_ci DATETIME, cmemo MEMO COLLATE NOCASE);
CREATE TABLE VCuit (cuit VARCHAR(13) COLLATE NOCASE PRIMARY KEY, proveedor VARCHAR(60) COLLATE NOCASE, tipo_prove VARCHAR(2) COLLATE NOCASE, lista VARCHAR(2) COLLATE NOCASE, vende VARCHAR(2) COLLATE NOCASE, recargo DOUBLE, PercIB DOUBLE, domicilio TEXT COLLATE NOCASE, ciudad TEXT COLLATE NOCASE, email TEXT COLLATE NOCASE, telefonos TEXT COLLATE NOCASE, contacto TEXT COLLATE NOCASE, vto_ci DATETIME, cmemo MEMO COLLATE NOCASE);
CREATE TABLE VCodigo ("ID" INTEGER PRIMARY KEY AUTOINCREMENT, grupo VARCHAR(2) COLLATE NOCASE, codigo VARCHAR(8) COLLATE NOCASE, nombre TEXT COLLATE NOCASE, precio DOUBLE, iva DOUBLE, iibb DOUBLE, costo DOUBLE, margen DOUBLE, costoad DOUBLE, costoporc DOUBLE, usa INTEGER DEFAULT 1, obs TEXT COLLATE NOCASE, UNIQUE (grupo, codigo));
-- A group's articles go with it (ZListas's baja of a group deletes VGrupos alone and says so), as a cascading relation does in Jet.
CREATE TRIGGER VGruposBaja AFTER DELETE ON VGrupos BEGIN DELETE FROM VCodigo WHERE grupo = old.codigo; END;
CREATE TABLE SLegajos ("ID" INTEGER PRIMARY KEY AUTOINCREMENT, legajo VARCHAR(4) COLLATE NOCASE, nombre TEXT COLLATE NOCASE, cuil VARCHAR(13) COLLATE NOCASE, ingreso DATETIME, egreso DATETIME, domicilio TEXT COLLATE NOCASE, sucursal TEXT COLLATE NOCASE, obs TEXT COLLATE NOCASE);
CREATE TABLE SNovedades ("ID" INTEGER PRIMARY KEY AUTOINCREMENT, nombre TEXT COLLATE NOCASE, novedad TEXT COLLATE NOCASE, desde DATETIME, hasta DATETIME, días INTEGER, importe DOUBLE, obs TEXT COLLATE NOCASE);
CREATE TABLE CCompras (subdiario INTEGER, dia DATETIME, cuit VARCHAR(13) COLLATE NOCASE, proveedor VARCHAR(60) COLLATE NOCASE, tipo_compr VARCHAR(3) COLLATE NOCASE, numero VARCHAR(13) COLLATE NOCASE, neto DOUBLE, iva_ri DOUBLE, iva_perc DOUBLE, ib_perc DOUBLE, gcia_perc DOUBLE, otros_perc DOUBLE, bruto DOUBLE, imputacion VARCHAR(2) COLLATE NOCASE, sucursal VARCHAR(2) COLLATE NOCASE, cuotas INTEGER, gracia INTEGER, lapso INTEGER, moneda INTEGER, "TC" DOUBLE, difiere INTEGER, litros DOUBLE, cai VARCHAR(14) COLLATE NOCASE, vto DATETIME, "memo" MEMO COLLATE NOCASE, UNIQUE (cuit, tipo_compr, numero));
CREATE TABLE CDetall (cuit VARCHAR(13) COLLATE NOCASE, tipo_compr VARCHAR(3) COLLATE NOCASE, numero VARCHAR(13) COLLATE NOCASE, alicuota DOUBLE, importe DOUBLE);
CREATE TABLE CPercIIBB (cuit VARCHAR(13) COLLATE NOCASE, tipo_compr VARCHAR(3) COLLATE NOCASE, numero VARCHAR(13) COLLATE NOCASE, jurisdiccion VARCHAR(3) COLLATE NOCASE, importe DOUBLE);
CREATE TABLE Aduana (cuit VARCHAR(13) COLLATE NOCASE, numero VARCHAR(13) COLLATE NOCASE, anio VARCHAR(2) COLLATE NOCASE, aduana VARCHAR(3) COLLATE NOCASE, destinacion VARCHAR(4) COLLATE NOCASE, despacho VARCHAR(6) COLLATE NOCASE, verificador VARCHAR(1) COLLATE NOCASE, fecha DATETIME, PRIMARY KEY (cuit, numero));
CREATE TABLE CAI (cai VARCHAR(14) COLLATE NOCASE, vto DATETIME, cuit VARCHAR(13) COLLATE NOCASE, tipo_compr VARCHAR(3) COLLATE NOCASE, pv VARCHAR(4) COLLATE NOCASE, PRIMARY KEY (cuit, tipo_compr));
CREATE TABLE CPagos (dia DATETIME, cuit VARCHAR(13) COLLATE NOCASE, proveedor VARCHAR(60) COLLATE NOCASE, tipo_compr VARCHAR(3) COLLATE NOCASE, numero VARCHAR(13) COLLATE NOCASE, pagos DOUBLE, neto DOUBLE, fecha_pago DATETIME, num_op INTEGER, iva DOUBLE, gcias DOUBLE, ibrutos DOUBLE, sijp DOUBLE, imputac VARCHAR(2) COLLATE NOCASE, cheque INTEGER, "ME" DOUBLE, ObsPago MEMO COLLATE NOCASE);
CREATE TABLE VVentas ("Id" INTEGER PRIMARY KEY AUTOINCREMENT, subdiario INTEGER, dia DATETIME, tipo_compr VARCHAR(3) COLLATE NOCASE, numero VARCHAR(13) COLLATE NOCASE, cuit VARCHAR(13) COLLATE NOCASE, proveedor VARCHAR(60) COLLATE NOCASE, neto DOUBLE, iva_ri DOUBLE, iva_perc DOUBLE, ib_perc DOUBLE, gcia_perc DOUBLE, otros_perc DOUBLE, bruto DOUBLE, imputacion VARCHAR(2) COLLATE NOCASE, sucursal VARCHAR(2) COLLATE NOCASE, vende VARCHAR(2) COLLATE NOCASE, cuotas INTEGER, gracia INTEGER, lapso INTEGER, moneda INTEGER, cae VARCHAR(14) COLLATE NOCASE, vtocae DATETIME, UNIQUE (tipo_compr, numero));
CREATE TABLE VDetall ("id" INTEGER PRIMARY KEY AUTOINCREMENT, tipo_compr VARCHAR(3) COLLATE NOCASE, numero VARCHAR(13) COLLATE NOCASE, orden INTEGER, cantidad DOUBLE, codigo VARCHAR(10) COLLATE NOCASE, detalle TEXT COLLATE NOCASE, unitario DOUBLE, importe DOUBLE, iva DOUBLE, depósito VARCHAR(2) COLLATE NOCASE);
CREATE TABLE VCobros (dia DATETIME, cuit VARCHAR(13) COLLATE NOCASE, proveedor VARCHAR(60) COLLATE NOCASE, tipo_compr VARCHAR(3) COLLATE NOCASE, numero VARCHAR(13) COLLATE NOCASE, pagos DOUBLE, fecha_pago DATETIME, num_op INTEGER, iva DOUBLE, gcias DOUBLE, ibrutos DOUBLE, sijp DOUBLE, imputac VARCHAR(2) COLLATE NOCASE, cobra VARCHAR(2) COLLATE NOCASE, cheque INTEGER, recibo INTEGER, "ME" DOUBLE, ObsPago MEMO COLLATE NOCASE);
CREATE TABLE VRetIIBB (op INTEGER, fecha DATETIME, jurisdiccion VARCHAR(3) COLLATE NOCASE, importe DOUBLE);
CREATE TABLE VPresup (numero VARCHAR(13) COLLATE NOCASE PRIMARY KEY, dia DATETIME, cuit VARCHAR(13) COLLATE NOCASE, proveedor VARCHAR(60) COLLATE NOCASE, imputacion VARCHAR(2) COLLATE NOCASE, sucursal VARCHAR(2) COLLATE NOCASE, vende VARCHAR(2) COLLATE NOCASE, neto DOUBLE, iva_ri DOUBLE, iva_perc DOUBLE, ib_perc DOUBLE, gcia_perc DOUBLE, otros_perc DOUBLE, bruto DOUBLE, moneda INTEGER, "status" INTEGER, factura TEXT COLLATE NOCASE, DescCl DOUBLE, DescOp DOUBLE);
CREATE TABLE VPresupDet (numero VARCHAR(13) COLLATE NOCASE, orden INTEGER, cantidad DOUBLE, codigo VARCHAR(10) COLLATE NOCASE, detalle TEXT COLLATE NOCASE, unitario DOUBLE, importe DOUBLE, iva DOUBLE);
CREATE TABLE VMasiva (cuit VARCHAR(13) COLLATE NOCASE, proveedor VARCHAR(60) COLLATE NOCASE, tipo_compr VARCHAR(3) COLLATE NOCASE, numero VARCHAR(13) COLLATE NOCASE, imputacion VARCHAR(2) COLLATE NOCASE, sucursal VARCHAR(2) COLLATE NOCASE, vende VARCHAR(2) COLLATE NOCASE, neto DOUBLE, iva_ri DOUBLE, iva_perc DOUBLE, ib_perc DOUBLE, gcia_perc DOUBLE, otros_perc DOUBLE, bruto DOUBLE, cuotas INTEGER, gracia INTEGER, lapso INTEGER, moneda INTEGER, ciclo INTEGER, PRIMARY KEY (cuit, tipo_compr, ciclo));
CREATE TABLE VMasivaDet (cuit VARCHAR(13) COLLATE NOCASE, tipo_compr VARCHAR(3) COLLATE NOCASE, ciclo INTEGER, orden INTEGER, cantidad DOUBLE, codigo VARCHAR(10) COLLATE NOCASE, detalle TEXT COLLATE NOCASE, unitario DOUBLE, importe DOUBLE, iva DOUBLE, depósito VARCHAR(2) COLLATE NOCASE);
CREATE TABLE SStock (cuit VARCHAR(13) COLLATE NOCASE, tipo_compr VARCHAR(3) COLLATE NOCASE, numero VARCHAR(13) COLLATE NOCASE, fecha DATETIME, codigo VARCHAR(10) COLLATE NOCASE, cantidad DOUBLE, importe DOUBLE, nrofact VARCHAR(13) COLLATE NOCASE, fechafact INTEGER, tipo INTEGER, detalle TEXT COLLATE NOCASE, depósito VARCHAR(2) COLLATE NOCASE);
CREATE TABLE FIngEgr (dia DATETIME, modulo VARCHAR(6) COLLATE NOCASE, valor INTEGER, detalle TEXT COLLATE NOCASE, zona INTEGER, imputacion VARCHAR(2) COLLATE NOCASE, ingreso DOUBLE, TCME DOUBLE);
CREATE TABLE CValore (dia DATETIME, baja DATETIME, modulo VARCHAR(6) COLLATE NOCASE, valor INTEGER, detalle VARCHAR(100) COLLATE NOCASE, banco VARCHAR(2) COLLATE NOCASE, ingreso DOUBLE);
CREATE TABLE CValore2 (dia DATETIME, vto DATETIME, baja DATETIME, imputacion VARCHAR(2) COLLATE NOCASE, modulo VARCHAR(6) COLLATE NOCASE, valor INTEGER, detalle VARCHAR(100) COLLATE NOCASE, garante TEXT COLLATE NOCASE, ingreso DOUBLE, op VARCHAR(6) COLLATE NOCASE);
CREATE TABLE VValore ("id" INTEGER PRIMARY KEY AUTOINCREMENT, dia DATETIME, modulo VARCHAR(6) COLLATE NOCASE, vto DATETIME, valor INTEGER, detalle TEXT COLLATE NOCASE, plaza TEXT COLLATE NOCASE, endosante TEXT COLLATE NOCASE, titular TEXT COLLATE NOCASE, endosable TEXT COLLATE NOCASE, ingreso DOUBLE, imputacion VARCHAR(2) COLLATE NOCASE, baja DATETIME, op VARCHAR(6) COLLATE NOCASE);
CREATE TABLE FExtractos ("ID" INTEGER PRIMARY KEY AUTOINCREMENT, banco VARCHAR(2) COLLATE NOCASE, fecha DATETIME, detalle TEXT COLLATE NOCASE, debe DOUBLE, haber DOUBLE);
CREATE TABLE FPendientes ("ID" INTEGER PRIMARY KEY AUTOINCREMENT, banco VARCHAR(2) COLLATE NOCASE, dia DATETIME, Fecha DATETIME, detalle TEXT COLLATE NOCASE, debe DOUBLE, haber DOUBLE, Referencia TEXT COLLATE NOCASE, "Status" TEXT COLLATE NOCASE);
-- Rows of a new company. rango, Usuario, Contraseña, PUsuario, PModulo and PTipo hold values made by the program's own
-- Encriptacion (Declaraciones.7.vb): rango = 15 permission rows (single-user mode), user 'Administrador', password 'admin'.
INSERT INTO FEmpres (nro, nombre, cuit, cuite, rango, NombreE, MailE, MailS, num_oc, num_op, num_fo, subdiario, CierreIVA, PH, TasaIVA, Factura, Recibos, OPago, Remitos, CatIva, Ret_IVA, RetGcias, RetIB, Ret_SUSS, NoRegFuturo, RG1361, CatStock, StNegativo, Lector, VtaCdo, CompraCdo, AjStock, ImpAjMan, PerIVA, PerIB, PerGc, ListaCosto, RECE, WSConsultaPadron, DescUnif, DetalleCompras, TipoMail, direccion, telefonos, Leyenda, LeyendaME, NombrePresup, CBU, NoImportaCF)
 VALUES ('001', 'Su empresa ', '  -        - ', '  -        - ', CAST(X'627C' AS TEXT), '', '', '', 0, 0, 0, 200012, 200012, 1, 21, 1, 1, 1, 1, 1, 0, 0, 0, 0, 0, 0, 0, 0, 0, 0, 0, 0, 0, 0, 0, 0, 0, 0, 0, 0, 0, 0, '', '', '', '', '', '', 0);
INSERT INTO ZUsuarios (Usuario, Contraseña) VALUES (CAST(X'122D3E3D2B24322752282A293D' AS TEXT), CAST(X'322D3E3D2B' AS TEXT));
INSERT INTO ZPermisos (PUsuario, PModulo, PTipo, PObsNombre, PObsDetalle) VALUES
 (CAST(X'122D3E3D2B24322752282A293D' AS TEXT), CAST(X'10263E24372C32104F243E342E' AS TEXT), CAST(X'3B1D2700' AS TEXT), '', ''),
 (CAST(X'122D3E3D2B24322752282A293D' AS TEXT), CAST(X'10263E24372C32104F27282F28273F20' AS TEXT), CAST(X'3B1D2700' AS TEXT), '', ''),
 (CAST(X'122D3E3D2B24322752282A293D' AS TEXT), CAST(X'10263E24372C3203412E21' AS TEXT), CAST(X'3B1D2700' AS TEXT), '', ''),
 (CAST(X'122D3E3D2B24322752282A293D' AS TEXT), CAST(X'10263E24372C320352262D233C3D' AS TEXT), CAST(X'3B1D2700' AS TEXT), '', ''),
 (CAST(X'122D3E3D2B24322752282A293D' AS TEXT), CAST(X'15263D302A3E0232522E2F' AS TEXT), CAST(X'3B1D2200' AS TEXT), '', ''),
 (CAST(X'122D3E3D2B24322752282A293D' AS TEXT), CAST(X'15263D302A3E023C4E2F27213A202C' AS TEXT), CAST(X'3B1D2200' AS TEXT), '', ''),
 (CAST(X'122D3E3D2B24322752282A293D' AS TEXT), CAST(X'15263D302A3E11214F2A2B3520' AS TEXT), CAST(X'3B1D2200' AS TEXT), '', ''),
 (CAST(X'122D3E3D2B24322752282A293D' AS TEXT), CAST(X'1C3D213B36' AS TEXT), CAST(X'3B1D2B1B' AS TEXT), '', ''),
 (CAST(X'122D3E3D2B24322752282A293D' AS TEXT), CAST(X'003D3C372E0E20214728' AS TEXT), CAST(X'3B1D371B' AS TEXT), '', ''),
 (CAST(X'122D3E3D2B24322752282A293D' AS TEXT), CAST(X'003D3C372E0E2E3D462029333D33' AS TEXT), CAST(X'3B1D371B' AS TEXT), '', ''),
 (CAST(X'122D3E3D2B24322752282A293D' AS TEXT), CAST(X'003D3C372E1D333C432C3D29' AS TEXT), CAST(X'3B1D371B' AS TEXT), '', ''),
 (CAST(X'122D3E3D2B24322752282A293D' AS TEXT), CAST(X'052C3D20243E023C423B21' AS TEXT), CAST(X'3B1D320A' AS TEXT), '', ''),
 (CAST(X'122D3E3D2B24322752282A293D' AS TEXT), CAST(X'052C3D20243E023C4E2F27213A202C' AS TEXT), CAST(X'3B1D320A' AS TEXT), '', ''),
 (CAST(X'122D3E3D2B24322752282A293D' AS TEXT), CAST(X'052C3D20243E11214F2A2B3520' AS TEXT), CAST(X'3B1D320A' AS TEXT), '', ''),
 (CAST(X'122D3E3D2B24322752282A293D' AS TEXT), CAST(X'052C3D20243E17364E3D2F' AS TEXT), CAST(X'3B1D320A' AS TEXT), '', '');
-- Reference rows. VTipoCo.condicion: 1 letter A/M (VAT apart), 2 letter B (VAT included), 3 letter C, 0 any; tipo: 0 sales and purchases, -1 purchases only.
INSERT INTO VTipoCo (codigo, nombre, condicion, tipo) VALUES
 ('001','Factura A',1,0),('002','Nota de débito A',1,0),('003','Nota de crédito A',1,0),('004','Recibo A',1,-1),
 ('006','Factura B',2,0),('007','Nota de débito B',2,0),('008','Nota de crédito B',2,0),('009','Recibo B',2,-1),
 ('011','Factura C',3,0),('012','Nota de débito C',3,0),('013','Nota de crédito C',3,0),('015','Recibo C',3,-1),
 ('017','Liquidación de servicios públicos A',1,-1),('018','Liquidación de servicios públicos B',2,-1),
 ('019','Factura de exportación E',0,0),('020','Nota de débito por operaciones con el exterior',0,0),('021','Nota de crédito por operaciones con el exterior',0,0),
 ('039','Otros comprobantes A (RG 1415)',1,-1),('040','Otros comprobantes B (RG 1415)',2,-1),
 ('051','Factura M',1,0),('052','Nota de débito M',1,0),('053','Nota de crédito M',1,0),('054','Recibo M',1,-1),
 ('060','Cuenta de venta y líquido producto A',1,-1),('063','Liquidación A',1,-1),('064','Liquidación B',2,-1),
 ('066','Despacho de importación',1,-1),('080','Informe diario de cierre (Z)',0,0),
 ('081','Tique factura A',1,0),('082','Tique factura B',2,0),('083','Tique',2,0),('099','Otros comprobantes',0,0),
 ('111','Tique factura C',3,0),('112','Tique nota de crédito A',1,0),('113','Tique nota de crédito B',2,0),('114','Tique nota de crédito C',3,0),
 ('115','Tique nota de débito A',1,0),('116','Tique nota de débito B',2,0),('117','Tique nota de débito C',3,0),
 ('201','Factura de crédito electrónica MiPyME A',1,0),('202','Nota de débito electrónica MiPyME A',1,0),('203','Nota de crédito electrónica MiPyME A',1,0),
 ('206','Factura de crédito electrónica MiPyME B',2,0),('207','Nota de débito electrónica MiPyME B',2,0),('208','Nota de crédito electrónica MiPyME B',2,0),
 ('211','Factura de crédito electrónica MiPyME C',3,0),('212','Nota de débito electrónica MiPyME C',3,0),('213','Nota de crédito electrónica MiPyME C',3,0);
INSERT INTO VTasIva (tasa, nombre, usa) VALUES (NULL,'No gravado',1),(0,'Exento',1),(2.5,'2,5%',1),(5,'5%',1),(10.5,'10,5%',1),(21,'21%',1),(27,'27%',1),(-21,'Reintegro IVA a turistas',0);
INSERT INTO VMonedas (codigo, nombre, valor, usa) VALUES (0,'Pesos',1,1),(1,'Dólares estadounidenses',1,1);
INSERT INTO VTipoCl (tipo, concepto) VALUES ('RI','Responsable inscripto en Iva'),('RS','Responsable simplificado'),('EX','Responsable exento de Iva'),('CF','Consumidor final'),('NC','Sujeto No Categorizado'),('NA','No alcanzado');
INSERT INTO DGR (codigo, detalle) VALUES ('901','Convenio Mult. Ciudad de Buenos Aires'),('902','Convenio Mult. Buenos Aires'),('903','Convenio Mult. Catamarca'),
 ('904','Convenio Mult. Córdoba'),('905','Convenio Mult. Corrientes'),('906','Convenio Mult. Chaco'),('907','Convenio Mult. Chubut'),('908','Convenio Mult. Entre Ríos'),
 ('909','Convenio Mult. Formosa'),('910','Convenio Mult. Jujuy'),('911','Convenio Mult. La Pampa'),('912','Convenio Mult. La Rioja'),('913','Convenio Mult. Mendoza'),
 ('914','Convenio Mult. Misiones'),('915','Convenio Mult. Neuquén'),('916','Convenio Mult. Río Negro'),('917','Convenio Mult. Salta'),('918','Convenio Mult. San Juan'),
 ('919','Convenio Mult. San Luis'),('920','Convenio Mult. Santa Cruz'),('921','Convenio Mult. Santa Fe'),('922','Convenio Mult. Santiago del Estero'),
 ('923','Convenio Mult. Tierra del Fuego'),('924','Convenio Mult. Tucumán');
-- Income-tax withholding regimes (tipo = CCuit.tipo_prove; tasas_i 0 = scale of CGcias2); valid up to hastaperiodo (yyyymm).
INSERT INTO CGcias (tipo, concepto, minimos, tasas_i, tasas_ni, retmin_i, retmin_ni, hastaperiodo) VALUES
 ('0','Facturas M (RG 1575)',1000,3,3,0,0,999912),('1','Alquileres de inmuebles',11200,6,28,240,240,999912),
 ('2','Locaciones de obra y servicios',67170,2,28,240,240,999912),('3','Honorarios profesionales',67170,0,28,240,240,999912),
 ('4','Intereses',0,6,28,240,240,999912),('5','R.830 Compras de bienes',224000,2,10,240,240,999912),
 ('A','R.2616 Monotributistas (servicios)',0,28,28,0,0,999912),('B','R.2616 Monotributistas (bienes)',0,10,10,0,0,999912),
 ('C','R.2616 No inscripto IVA ni Ganancias',0,28,28,0,0,999912),('E','Comprobantes con retención total (RG 1575)',0,3,3,0,0,999912);
INSERT INTO CGcias2 (desde, hasta, pagara, mas_tasa, hastaperiodo) VALUES (0,8000,0,5,999912),(8000,16000,400,9,999912),(16000,24000,1120,12,999912),
 (24000,32000,2080,15,999912),(32000,48000,3280,19,999912),(48000,64000,6320,23,999912),(64000,96000,10000,27,999912),(96000,999999999,18640,31,999912);
INSERT INTO VLista (codigo, nombre, usa, formula) VALUES ('01','Lista general',1,'');
INSERT INTO VGrupos (codigo, nombre, usa) VALUES ('01','General',1);
INSERT INTO FSucurs (codigo, nombre, usa, "Depósito") VALUES ('01','Casa central',1,1);
-- FImpPag.tipo: '1' the main cash (code '10', which the journal leaves out of FIngegr), '0' other cash, '3' bank, '6' third-party values.
INSERT INTO FImpPag (codigo, nombre, tipo, usa, "ME", ChDiferido) VALUES ('10','Caja','1',1,0,0),('20','Banco','3',1,0,0),('30','Valores de terceros en cartera','6',1,0,0);
INSERT INTO CCuenta (codigo, nombre, usa) VALUES ('01','Mercaderías',1),('02','Gastos generales',1);
INSERT INTO VCuenta (codigo, nombre, usa) VALUES ('01','Ventas',1);
INSERT INTO VCobra (codigo, nombre, usa) VALUES ('01','Cobranza directa',1);
INSERT INTO VVende (codigo, nombre, usa) VALUES ('01','Venta directa',1);
INSERT INTO VPVtas (codigo, tipocomp, sucursal, detalle, imputacion, usa) VALUES ('0001','001','','','01',1),('0001','002','','','01',1),('0001','003','','','01',1),
 ('0001','006','','','01',1),('0001','007','','','01',1),('0001','008','','','01',1);
INSERT INTO CCuit (cuit, proveedor, tipo_prove, inscripto, iva, imputacion, ib) VALUES ('00-00000000-0','Proveedores varios','5','N','CF','02',' ? ');
INSERT INTO VCuit (cuit, proveedor, tipo_prove, lista, recargo, "PercIB") VALUES ('00-00000000-0','Consumidor final','CF','01',0,0);
