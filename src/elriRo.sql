-- Esquema de la base de datos de elriRo.Net (SQLite) y filas de una instalación nueva.
-- Fechas: DATETIME las que el programa trata como fechas; TEXT 'yyyyMMdd' (ConvierteFecha) en Clientes y PartesViajeros.

-- Licencia y periodo de prueba: Form1_Load, frmacerca, envio.
CREATE TABLE Seg (
    id INTEGER PRIMARY KEY,
    discoDuro TEXT DEFAULT '',
    fechaInstalacion DATETIME,
    fechaNotificacion DATETIME,
    codRegistro TEXT DEFAULT '',
    Limite INTEGER DEFAULT 0,
    configurado BOOLEAN NOT NULL DEFAULT 0,
    registrado BOOLEAN NOT NULL DEFAULT 0,
    activado BOOLEAN NOT NULL DEFAULT 0,
    notificado BOOLEAN NOT NULL DEFAULT 0
);

-- Datos del hotel y de facturación: frmHotel, frmfacturacion, frmPantalla (habxpag), Lee_cfg.
CREATE TABLE CFG (
    id INTEGER PRIMARY KEY,
    Nombre TEXT DEFAULT '',
    CIF TEXT DEFAULT '',
    Direccion TEXT DEFAULT '',
    Poblacion TEXT DEFAULT '',
    CP TEXT DEFAULT '',
    Estado TEXT DEFAULT '',
    Telefono TEXT DEFAULT '',
    Fax TEXT DEFAULT '',
    Email TEXT DEFAULT '',
    Web TEXT DEFAULT '',
    Logo TEXT DEFAULT '',
    Codigo TEXT DEFAULT '',
    SerieFactura TEXT DEFAULT '',
    SerieFactura2 TEXT DEFAULT '',
    SerieOferta TEXT DEFAULT '',
    IvaGeneral DOUBLE DEFAULT 0,
    Publicidad TEXT DEFAULT '',
    FormaPago INTEGER DEFAULT 0,
    Gesthotel BOOLEAN NOT NULL DEFAULT 0,
    Wifi BOOLEAN NOT NULL DEFAULT 0,
    habxpag INTEGER DEFAULT 10
);

-- Usuarios y sus permisos ('1'/'0' por opción, compruebaPermisos): Form1_Load, frmAcceso, frmUsers.
CREATE TABLE Usuarios (
    id INTEGER PRIMARY KEY AUTOINCREMENT,
    nombre TEXT DEFAULT '',
    password TEXT DEFAULT '',
    permisos TEXT DEFAULT ''
);

-- Próximos números de cada documento: frmfacturacion y los buscaNum/incNum.
CREATE TABLE Contadores (
    id INTEGER PRIMARY KEY,
    numFacturas INTEGER DEFAULT 1,
    numFacturas2 INTEGER DEFAULT 1,
    numOfertas INTEGER DEFAULT 1,
    numReservas INTEGER DEFAULT 1,
    numAlbaranes INTEGER DEFAULT 1
);

-- Fichero de partes para la policía: frmCfgPartes, frmPartesPolicia.
CREATE TABLE CFGPolicia (
    id INTEGER PRIMARY KEY,
    ultimoEnvio DATETIME,
    ultimoRegistro INTEGER DEFAULT 0,
    emailEnvio TEXT DEFAULT '',
    rutaFicheros TEXT DEFAULT '',
    usuario TEXT DEFAULT '',
    password TEXT DEFAULT '',
    ftp TEXT DEFAULT '',
    envio BOOLEAN NOT NULL DEFAULT 0
);

-- Tipos de habitación (id = posición en la lista + 1): frmTipoHab, frmRoom, frmAddLinea, buscaTipoHab.
CREATE TABLE TipoHab (
    id INTEGER PRIMARY KEY,
    Descripcion TEXT DEFAULT ''
);

-- Habitaciones: frmRoom, frmPlanning, frmReserva, frmStatus.
CREATE TABLE Habitacion (
    Numero INTEGER PRIMARY KEY,
    Planta TEXT DEFAULT '',
    Zona TEXT DEFAULT '',
    Estado INTEGER DEFAULT 0,
    TipoHab INTEGER DEFAULT 1,
    UltimoCambio DATETIME
);

-- Tipos de cliente y su descuento (Clientes.TipoCli = posición en la lista): frmTipoCli, buscaDtoPorTipo.
CREATE TABLE TipoCli (
    id INTEGER PRIMARY KEY,
    Descripcion TEXT DEFAULT '',
    Descuento DOUBLE DEFAULT 0
);

-- Clientes: frmCustomers, frmReserva, frmParte, frmdoc.
CREATE TABLE Clientes (
    ID INTEGER PRIMARY KEY,
    CIF TEXT DEFAULT '',
    TipoDoc TEXT DEFAULT '',
    FechaExpedicion TEXT DEFAULT '',
    Nombre TEXT DEFAULT '',
    Apellidos TEXT DEFAULT '',
    Apellidos2 TEXT DEFAULT '',
    Direccion TEXT DEFAULT '',
    Poblacion TEXT DEFAULT '',
    CP TEXT DEFAULT '',
    Provincia TEXT DEFAULT '',
    Comunidad TEXT,
    CodProvincia TEXT,
    CodPais TEXT,
    Estado TEXT DEFAULT '',
    Nacionalidad TEXT DEFAULT '',
    FechaNacimiento TEXT DEFAULT '',
    LugarNacimiento TEXT DEFAULT '',
    Telefono TEXT DEFAULT '',
    Movil TEXT DEFAULT '',
    Email TEXT DEFAULT '',
    Observaciones TEXT DEFAULT '',
    Sexo TEXT DEFAULT '',
    TipoCli INTEGER DEFAULT 0
);

-- Regímenes (SA, AD, MP, PC): frmReserva, frmAddLinea.
CREATE TABLE Regimen (
    ID TEXT PRIMARY KEY
);

-- Temporadas de precios (LinContrato.Temporada = id, 0 sin temporada): frmTemporada, frmAddLinea, buscaDesTemporada.
CREATE TABLE Temporadas (
    id INTEGER PRIMARY KEY,
    Descripcion TEXT DEFAULT ''
);

-- Calendario de temporadas, la de cada mes (0 ninguna): frmMesesTmp, calculaPrecioHab.
CREATE TABLE MesesTemporada (
    Mes INTEGER PRIMARY KEY,
    Temporada INTEGER DEFAULT 0
);

-- Contratos (las reservas guardan el Nombre; Codigo ha de ser la primera columna): frmContrato, frmReserva, buscaCodContrato.
CREATE TABLE Contratos (
    Codigo TEXT PRIMARY KEY,
    Nombre TEXT DEFAULT '',
    Agencia TEXT DEFAULT '',
    Comision DOUBLE DEFAULT 0,
    CambioSabana INTEGER DEFAULT 0,
    PagoAgrupado BOOLEAN NOT NULL DEFAULT 0,
    Observaciones TEXT
);

-- Precios por contrato, tipo de habitación, temporada y régimen: frmContrato, frmAddLinea, calculaPrecioHab.
CREATE TABLE LinContrato (
    id INTEGER PRIMARY KEY AUTOINCREMENT,
    Contrato TEXT DEFAULT '',
    TipoHab INTEGER DEFAULT 0,
    Temporada INTEGER DEFAULT 0,
    Regimen TEXT DEFAULT '',
    Precio DOUBLE DEFAULT 0
);

-- Reservas (Factura: '-', número de factura o código del contrato que paga): frmReserva, frmPlanning, frmAgrupa, frmcambio.
CREATE TABLE Reservas (
    ID INTEGER PRIMARY KEY,
    NumHab INTEGER DEFAULT 0,
    FechaReserva DATETIME,
    FechaIn DATETIME,
    FechaOut DATETIME,
    IDCliente TEXT DEFAULT '',
    NumAdultos INTEGER DEFAULT 0,
    NumNinos INTEGER DEFAULT 0,
    Descuento DOUBLE DEFAULT 0,
    Observaciones TEXT DEFAULT '',
    Regimen TEXT,
    Contrato TEXT,
    Facturada BOOLEAN NOT NULL DEFAULT 0,
    Factura TEXT DEFAULT '',
    TextoSerie TEXT DEFAULT '',
    NumSerie INTEGER DEFAULT 0,
    Albaran INTEGER,
    CambioHab BOOLEAN NOT NULL DEFAULT 0,
    HabAnterior INTEGER,
    FechaCambio DATETIME
);

-- Una fila por noche y habitación de cada reserva (Estado 1 ocupada, 0 liberada, 4 bloqueada): frmReserva, frmPlanning.
CREATE TABLE DiasReservados (
    id INTEGER PRIMARY KEY AUTOINCREMENT,
    Habitacion INTEGER DEFAULT 0,
    DiaReservado DATETIME,
    NumReserva INTEGER DEFAULT 0,
    Regimen TEXT DEFAULT '',
    Estado INTEGER DEFAULT 0
);

-- Cargos (productos y servicios): frmProducts, frmCargos, frmdoc.
CREATE TABLE Cargos (
    id INTEGER PRIMARY KEY,
    Codigo TEXT DEFAULT '',
    Nombre TEXT DEFAULT '',
    Precio DOUBLE DEFAULT 0,
    IVA DOUBLE DEFAULT 0,
    ControlaStocks BOOLEAN NOT NULL DEFAULT 0,
    Stock DOUBLE DEFAULT 0,
    Consumible BOOLEAN NOT NULL DEFAULT 0
);

-- Cargos de una reserva: frmCargos, frmReserva, frmAgrupa.
CREATE TABLE LineasCargo (
    id INTEGER PRIMARY KEY AUTOINCREMENT,
    Reserva INTEGER DEFAULT 0,
    Linea INTEGER DEFAULT 0,
    Fecha DATETIME,
    Habitacion INTEGER DEFAULT 0,
    Cargo TEXT DEFAULT '',
    Descripcion TEXT DEFAULT '',
    Cantidad DOUBLE DEFAULT 0,
    Precio DOUBLE DEFAULT 0,
    IVA DOUBLE DEFAULT 0,
    Importe DOUBLE DEFAULT 0
);

-- Facturas (TipoDoc 0) y proformas (TipoDoc 1); IVA es la cuota: frmReserva, frmAgrupa, frmdoc, frmListaDocs.
CREATE TABLE CabFras (
    id INTEGER PRIMARY KEY AUTOINCREMENT,
    Numero INTEGER DEFAULT 0,
    TextoSerie TEXT DEFAULT '',
    NumSerie INTEGER DEFAULT 0,
    TipoDoc INTEGER DEFAULT 0,
    Fecha DATETIME,
    CIFHuesped TEXT DEFAULT '',
    NomHuesped TEXT DEFAULT '',
    DirHuesped TEXT DEFAULT '',
    PobHuesped TEXT DEFAULT '',
    CPHuesped TEXT DEFAULT '',
    EstadoHuesped TEXT DEFAULT '',
    TelHuesped TEXT DEFAULT '',
    Importe DOUBLE DEFAULT 0,
    IVA DOUBLE DEFAULT 0,
    ImporteIVAincl DOUBLE DEFAULT 0
);

-- Líneas de facturas y proformas; IVA es el tipo: frmReserva, frmAgrupa, frmdoc, calculaPrecioHab.
CREATE TABLE LinFras (
    id INTEGER PRIMARY KEY AUTOINCREMENT,
    NumFra INTEGER DEFAULT 0,
    TextoSerie TEXT DEFAULT '',
    NumSerie INTEGER DEFAULT 0,
    TipoDoc INTEGER DEFAULT 0,
    NumLinea INTEGER DEFAULT 0,
    Descripcion TEXT DEFAULT '',
    Cantidad DOUBLE DEFAULT 0,
    Precio DOUBLE DEFAULT 0,
    Importe DOUBLE DEFAULT 0,
    IVA DOUBLE DEFAULT 0,
    ImporteIVA DOUBLE DEFAULT 0
);

-- Albaranes de los contratos de pago agrupado (Grupo: el contrato), columnas de CabFras: frmReserva, generaFraPDF.
CREATE TABLE CabAlb (
    id INTEGER PRIMARY KEY AUTOINCREMENT,
    Numero INTEGER DEFAULT 0,
    TextoSerie TEXT DEFAULT '',
    NumSerie INTEGER DEFAULT 0,
    TipoDoc INTEGER DEFAULT 0,
    Fecha DATETIME,
    CIFHuesped TEXT DEFAULT '',
    NomHuesped TEXT DEFAULT '',
    DirHuesped TEXT DEFAULT '',
    PobHuesped TEXT DEFAULT '',
    CPHuesped TEXT DEFAULT '',
    EstadoHuesped TEXT DEFAULT '',
    TelHuesped TEXT DEFAULT '',
    Importe DOUBLE DEFAULT 0,
    IVA DOUBLE DEFAULT 0,
    ImporteIVAincl DOUBLE DEFAULT 0,
    Facturado BOOLEAN NOT NULL DEFAULT 0,
    Grupo TEXT DEFAULT ''
);

-- Líneas de albarán, columnas de LinFras: frmReserva, calculaPrecioHab, generaFraPDF.
CREATE TABLE LinAlb (
    id INTEGER PRIMARY KEY AUTOINCREMENT,
    NumFra INTEGER DEFAULT 0,
    TextoSerie TEXT DEFAULT '',
    NumSerie INTEGER DEFAULT 0,
    TipoDoc INTEGER DEFAULT 0,
    NumLinea INTEGER DEFAULT 0,
    Descripcion TEXT DEFAULT '',
    Cantidad DOUBLE DEFAULT 0,
    Precio DOUBLE DEFAULT 0,
    Importe DOUBLE DEFAULT 0,
    IVA DOUBLE DEFAULT 0,
    ImporteIVA DOUBLE DEFAULT 0
);

-- Partes de viajeros de cada reserva: frmParte, frmPartesPolicia, frmReserva, generaFichaPDF, frmDetalles.
CREATE TABLE PartesViajeros (
    id INTEGER PRIMARY KEY AUTOINCREMENT,
    Reserva INTEGER DEFAULT 0,
    FechaIn TEXT DEFAULT '',
    TipoDoc TEXT DEFAULT '',
    NumDocEsp TEXT DEFAULT '',
    NumDocExt TEXT DEFAULT '',
    FechaExp TEXT DEFAULT '',
    Nombre TEXT DEFAULT '',
    PrimerApellido TEXT DEFAULT '',
    SegundoApellido TEXT DEFAULT '',
    Sexo TEXT DEFAULT '',
    FechaNac TEXT DEFAULT '',
    Nacionalidad TEXT DEFAULT '',
    Pais TEXT DEFAULT '',
    Provincia TEXT DEFAULT '',
    PaisRes TEXT,
    Comunidad TEXT,
    CodProvincia TEXT,
    CodPais TEXT,
    Fichero TEXT DEFAULT '',
    NumReg TEXT DEFAULT '',
    Enviado BOOLEAN NOT NULL DEFAULT 0
);

-- Tipos de documento (el fichero de la policía reconoce estos textos): frmParte.
CREATE TABLE Documentos (
    id INTEGER PRIMARY KEY AUTOINCREMENT,
    Caption TEXT DEFAULT ''
);

-- Tipos de IVA: frmIVA, frmProducts, frmfacturacion.
CREATE TABLE TipoIVA (
    id INTEGER PRIMARY KEY,
    PorcentajeIVA DOUBLE DEFAULT 0,
    Caption TEXT DEFAULT ''
);

-- Formas de pago (CFG.FormaPago = codigo): frmTipoFormaPago, frmfacturacion, buscaDesFormaPago.
CREATE TABLE FormaPago (
    codigo INTEGER PRIMARY KEY,
    Descripcion TEXT DEFAULT ''
);

-- Mensajes para los huéspedes de una reserva: frmmsg, frmVermsg, frmReserva, frmcambio.
CREATE TABLE Mensajes (
    id INTEGER PRIMARY KEY AUTOINCREMENT,
    Reserva INTEGER DEFAULT 0,
    Habitacion INTEGER DEFAULT 0,
    Fecha DATETIME,
    Hora TEXT DEFAULT '',
    Nombre TEXT DEFAULT '',
    Apellido TEXT DEFAULT '',
    Mensaje TEXT DEFAULT ''
);

-- Instalación nueva: en prueba, sin configurar ni registrar (Limite 3 quitaría la prueba).
INSERT INTO Seg (id, configurado, registrado, Limite) VALUES (1, 0, 0, 10);
INSERT INTO CFG (id, SerieFactura, SerieFactura2, SerieOferta, IvaGeneral, FormaPago, habxpag) VALUES (1, 'A', 'B', 'P', 10, 1, 10);
INSERT INTO Usuarios (nombre, password, permisos) VALUES ('admin', '', '11111111');
INSERT INTO Contadores (id) VALUES (1);
INSERT INTO CFGPolicia (id, ultimoEnvio) VALUES (1, '2000-01-01 00:00:00');
INSERT INTO TipoHab (id, Descripcion) VALUES (1, 'Doble');
INSERT INTO TipoCli (id, Descripcion, Descuento) VALUES (1, 'Particular', 0);
INSERT INTO Regimen (ID) VALUES ('SA'), ('AD'), ('MP'), ('PC');
INSERT INTO MesesTemporada (Mes) VALUES (1), (2), (3), (4), (5), (6), (7), (8), (9), (10), (11), (12);
INSERT INTO Contratos (Codigo, Nombre) VALUES ('DIRECTO', 'Directo');
INSERT INTO TipoIVA (id, PorcentajeIVA, Caption) VALUES (1, 10, 'Reducido');
INSERT INTO FormaPago (codigo, Descripcion) VALUES (1, 'Contado');
INSERT INTO Documentos (Caption) VALUES ('DNI'), ('Pasaporte'), ('Doc.Identidad'), ('P.Conducir'), ('P.Residencia Esp'), ('P.Residencia UE');
