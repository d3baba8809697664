-- ApiServer: the stand-in for the MelmeTec program's backend. Its database (MariaDB):
-- the tables and columns the client names, MelmeTecTxC and MelmeTecTxP
-- in the column order ImpTx reads by position, and the reference rows every job needs.
-- Loaded afresh by scripts/backend.sh start|reset (every table is dropped and created again).
-- Amounts are DOUBLE so that the stand-in's replies print zero as "0".
-- The session sql_mode the client's SQL needs is set by the stand-in on each connection.

SET NAMES utf8mb4;
SET SESSION sql_mode = 'NO_ENGINE_SUBSTITUTION';

DROP VIEW IF EXISTS MelmeTecEstacion;
DROP TABLE IF EXISTS MelmeTecCompany, MelmeTecCompanyEstacion, MelmeTecUsers, MelmeTecTx, MelmeTecAlmacen,
    MelmeTecUbicacion, MelmeTecRESMesas, MelmeTecRESComandas, PosUpvarios, PosUpc_marcas, PosUpclientes,
    MelmeTecProducto, MelmeTecTxC, MelmeTecTxD, MelmeTecTxP;

-- Companies: correorep is the correo every request carries; the other columns are its settings
-- (the Company class, src/Module1.PaymentAndCompany.vb and Module1.CompanySettings.vb).
CREATE TABLE MelmeTecCompany (
    Id INT NOT NULL PRIMARY KEY,
    Nombre VARCHAR(100) NOT NULL DEFAULT '',
    Estado INT NOT NULL DEFAULT 1,
    fecreg DATETIME NULL,
    feclic DATETIME NULL,
    correorep VARCHAR(150) NOT NULL,
    token VARCHAR(100) NOT NULL DEFAULT '',
    comercio VARCHAR(100) NOT NULL DEFAULT '',
    licnom VARCHAR(100) NOT NULL DEFAULT '',
    AlmacenVentaEstacion INT NOT NULL DEFAULT 1,
    FactorDolarCash DOUBLE NOT NULL DEFAULT 1,
    FactorDolarPaypal DOUBLE NOT NULL DEFAULT 1,
    FactorDolarZelle DOUBLE NOT NULL DEFAULT 1,
    CD INT NOT NULL DEFAULT 2,
    LitEfectivo VARCHAR(40) NOT NULL DEFAULT 'EFECTIVO',
    LitTarjeta VARCHAR(40) NOT NULL DEFAULT 'TARJETA',
    LitCheque VARCHAR(40) NOT NULL DEFAULT 'CHEQUE',
    LitO01 VARCHAR(40) NOT NULL DEFAULT '',
    LitO02 VARCHAR(40) NOT NULL DEFAULT '',
    LitO03 VARCHAR(40) NOT NULL DEFAULT '',
    LitO04 VARCHAR(40) NOT NULL DEFAULT '',
    txVenta VARCHAR(60) NOT NULL DEFAULT '1,2-1',
    FormatoFactura VARCHAR(60) NOT NULL DEFAULT '',
    FormatoPresupuesto VARCHAR(60) NOT NULL DEFAULT '',
    FormatoBoleta VARCHAR(60) NOT NULL DEFAULT '',
    FormatoNECJA VARCHAR(60) NOT NULL DEFAULT '',
    ModificaPrecio INT NOT NULL DEFAULT 0,
    impboletafactura VARCHAR(100) NOT NULL DEFAULT 'SIN ASIGNAR',
    impmeson VARCHAR(100) NOT NULL DEFAULT 'SIN ASIGNAR',
    impmovcaja VARCHAR(100) NOT NULL DEFAULT 'SIN ASIGNAR',
    impinventario VARCHAR(100) NOT NULL DEFAULT 'SIN ASIGNAR',
    numcaja INT NOT NULL DEFAULT 0,
    CajaActual INT NOT NULL DEFAULT 0,
    MonedaP VARCHAR(20) NOT NULL DEFAULT '',
    MonedaS VARCHAR(20) NOT NULL DEFAULT '',
    Moneda3 VARCHAR(20) NOT NULL DEFAULT '',
    Moneda4 VARCHAR(20) NOT NULL DEFAULT '',
    checkventanega INT NOT NULL DEFAULT 0,
    UNIQUE KEY (correorep)
) ENGINE=InnoDB DEFAULT CHARSET=utf8mb4;

-- Stations. token is the client's IdEstacion() (BaseDirectory.GetHashCode of its install folder);
-- scripts/backend.sh station TOKEN [TYPE] puts the running program's token on the station of a type.
-- tipoestacion: 500 print server, 400/420 label screens, anything else (100) the main menu.
CREATE TABLE MelmeTecCompanyEstacion (
    IdCompany INT NOT NULL,
    token VARCHAR(100) NOT NULL,
    etiqueta VARCHAR(60) NOT NULL DEFAULT '',
    Nombre VARCHAR(60) NOT NULL DEFAULT '',
    Estado INT NOT NULL DEFAULT 1,
    fecreg DATETIME NULL,
    tipoestacion INT NOT NULL DEFAULT 100,
    CajaActual INT NOT NULL DEFAULT 0,
    numcaja INT NOT NULL DEFAULT 0,
    IdAlmVta INT NOT NULL DEFAULT 1,
    IdUbi INT NOT NULL DEFAULT 0,
    impboletafactura VARCHAR(100) NOT NULL DEFAULT 'SIN ASIGNAR',
    impmeson VARCHAR(100) NOT NULL DEFAULT 'SIN ASIGNAR',
    impmovcaja VARCHAR(100) NOT NULL DEFAULT 'SIN ASIGNAR',
    impinventario VARCHAR(100) NOT NULL DEFAULT 'SIN ASIGNAR',
    PrinterType VARCHAR(30) NOT NULL DEFAULT 'Generic/Text',
    cantvalimp INT NOT NULL DEFAULT 1,
    cantcajaalimp INT NOT NULL DEFAULT 1,
    cantinvalimp INT NOT NULL DEFAULT 1,
    cantguiamesonpedidoalimp INT NOT NULL DEFAULT 1,
    prefijofactura VARCHAR(40) NOT NULL DEFAULT '',
    prefijonota VARCHAR(40) NOT NULL DEFAULT '',
    encabezadofactura TEXT NULL,
    piefactura TEXT NULL,
    encabezadonota TEXT NULL,
    pienota TEXT NULL,
    coliventa INT NOT NULL DEFAULT 40,
    pentvue INT NOT NULL DEFAULT 0,
    decautoriza INT NOT NULL DEFAULT 0,
    balanza INT NOT NULL DEFAULT 0,
    redondeoxpeso INT NOT NULL DEFAULT 0,
    abrirgaveta INT NOT NULL DEFAULT 0,
    tienegaveta INT NOT NULL DEFAULT 0,
    portgaveta VARCHAR(20) NOT NULL DEFAULT '',
    activadisplay INT NOT NULL DEFAULT 0,
    tienedisplay INT NOT NULL DEFAULT 0,
    puertodisplay VARCHAR(20) NOT NULL DEFAULT '',
    Momentoabrirgaveta INT NOT NULL DEFAULT 0,
    validarcantmaxima INT NOT NULL DEFAULT 0,
    pantvuelto INT NOT NULL DEFAULT 0,
    zvisualiza INT NOT NULL DEFAULT 0,
    stockenventa INT NOT NULL DEFAULT 1,
    ventaxkilo INT NOT NULL DEFAULT 0,
    numboleta BIGINT NOT NULL DEFAULT 0,
    numfactura BIGINT NOT NULL DEFAULT 0,
    numguia BIGINT NOT NULL DEFAULT 0,
    numnota BIGINT NOT NULL DEFAULT 0,
    FactorDolarCash DOUBLE NOT NULL DEFAULT 1,
    FactorDolarPaypal DOUBLE NOT NULL DEFAULT 1,
    FactorDolarZelle DOUBLE NOT NULL DEFAULT 1,
    ModificaPrecio INT NOT NULL DEFAULT 0,
    maxitemsfac INT NOT NULL DEFAULT 0,
    maxmontofac DOUBLE NOT NULL DEFAULT 0,
    txVenta VARCHAR(60) NOT NULL DEFAULT '1,2-1',
    PRIMARY KEY (IdCompany, token),
    UNIQUE KEY (token)
) ENGINE=InnoDB DEFAULT CHARSET=utf8mb4;

CREATE VIEW MelmeTecEstacion AS SELECT IdCompany, token, etiqueta FROM MelmeTecCompanyEstacion;

-- Users; idnivel lower = more rights. AutorizaDcto/AutorizaDvta '1' = may authorise.
CREATE TABLE MelmeTecUsers (
    IdCompany INT NOT NULL,
    login VARCHAR(60) NOT NULL,
    Nombre VARCHAR(100) NOT NULL DEFAULT '',
    Correo VARCHAR(150) NOT NULL DEFAULT '',
    password VARCHAR(100) NOT NULL DEFAULT '',
    idnivel INT NOT NULL DEFAULT 3000,
    NombreNivel VARCHAR(40) NOT NULL DEFAULT '',
    AutorizaDcto INT NOT NULL DEFAULT 0,
    AutorizaDev INT NOT NULL DEFAULT 0,
    AutorizaArqueo INT NOT NULL DEFAULT 0,
    AutorizaCompra INT NOT NULL DEFAULT 0,
    AutorizaDvta INT NOT NULL DEFAULT 0,
    PRIMARY KEY (IdCompany, login)
) ENGINE=InnoDB DEFAULT CHARSET=utf8mb4;

-- Transaction types (global). Inventario is the stock sign (stock = sum(Cant * Inventario)),
-- Caja the cash sign of the payments.
CREATE TABLE MelmeTecTx (
    Idtipotx INT NOT NULL PRIMARY KEY,
    Titulo VARCHAR(60) NOT NULL DEFAULT '',
    TitCto VARCHAR(10) NOT NULL DEFAULT '',
    Inventario INT NOT NULL DEFAULT 0,
    Caja INT NOT NULL DEFAULT 0
) ENGINE=InnoDB DEFAULT CHARSET=utf8mb4;

CREATE TABLE MelmeTecAlmacen (
    IdCompany INT NOT NULL,
    IdAlm INT NOT NULL,
    Nombre VARCHAR(60) NOT NULL DEFAULT '',
    IdUbi INT NOT NULL DEFAULT 0,
    PRIMARY KEY (IdCompany, IdAlm)
) ENGINE=InnoDB DEFAULT CHARSET=utf8mb4;

CREATE TABLE MelmeTecUbicacion (
    IdCompany INT NOT NULL,
    IdUbi INT NOT NULL,
    nombre VARCHAR(60) NOT NULL DEFAULT '',
    Descripcion VARCHAR(100) NOT NULL DEFAULT '',
    AlmacenProduccion INT NOT NULL DEFAULT 0,
    PRIMARY KEY (IdCompany, IdUbi)
) ENGINE=InnoDB DEFAULT CHARSET=utf8mb4;

CREATE TABLE MelmeTecRESMesas (
    idcompany INT NOT NULL,
    Id INT NOT NULL,
    Nombre VARCHAR(60) NOT NULL DEFAULT '',
    Mesonero VARCHAR(60) NOT NULL DEFAULT '',
    PRIMARY KEY (idcompany, Id)
) ENGINE=InnoDB DEFAULT CHARSET=utf8mb4;

-- Kitchen orders: Estatus 100 pending, 200 printed; Comanda a JSON array of lines.
CREATE TABLE MelmeTecRESComandas (
    IdCompany BIGINT NOT NULL,
    IdUbi BIGINT NOT NULL,
    IdComanda BIGINT NOT NULL,
    FectxClient DATETIME NULL,
    Estatus INT NOT NULL DEFAULT 100,
    Comanda TEXT NULL,
    IdMesa INT NOT NULL DEFAULT 0,
    NombreCliente VARCHAR(100) NOT NULL DEFAULT '',
    PRIMARY KEY (IdCompany, IdUbi, IdComanda)
) ENGINE=InnoDB DEFAULT CHARSET=utf8mb4;

-- Taxes (TipoItem 0, Valor a fraction) and families (TipoItem 2); id 0 exists for both.
CREATE TABLE PosUpvarios (
    IdCompany INT NOT NULL,
    IdVarios INT NOT NULL,
    TipoItem INT NOT NULL,
    Item VARCHAR(100) NOT NULL DEFAULT '',
    Valor DOUBLE NOT NULL DEFAULT 0,
    pathimg VARCHAR(200) NOT NULL DEFAULT '',
    PRIMARY KEY (IdCompany, TipoItem, IdVarios)
) ENGINE=InnoDB DEFAULT CHARSET=utf8mb4;

CREATE TABLE PosUpc_marcas (
    IdCompany INT NOT NULL,
    idmarca INT NOT NULL,
    nombre VARCHAR(100) NOT NULL DEFAULT '',
    idfabricante INT NOT NULL DEFAULT 0,
    PRIMARY KEY (IdCompany, idmarca)
) ENGINE=InnoDB DEFAULT CHARSET=utf8mb4;

CREATE TABLE PosUpclientes (
    IdCompany INT NOT NULL,
    RUT VARCHAR(30) NOT NULL,
    CodIntDeudor VARCHAR(30) NOT NULL DEFAULT '',
    codBarra VARCHAR(60) NOT NULL DEFAULT '',
    Nombre VARCHAR(150) NOT NULL DEFAULT '',
    Fono VARCHAR(60) NOT NULL DEFAULT '',
    Direccion VARCHAR(200) NOT NULL DEFAULT '',
    Comuna VARCHAR(100) NOT NULL DEFAULT '',
    Giro VARCHAR(150) NOT NULL DEFAULT '',
    TipoCredito VARCHAR(30) NOT NULL DEFAULT '',
    EstadoCredito VARCHAR(30) NOT NULL DEFAULT '',
    DeudaMaxBoleta DOUBLE NOT NULL DEFAULT 0,
    DeudaMaxLibreta DOUBLE NOT NULL DEFAULT 0,
    FechPago1 VARCHAR(30) NOT NULL DEFAULT '',
    FechPago2 VARCHAR(30) NOT NULL DEFAULT '',
    NroCorr VARCHAR(30) NOT NULL DEFAULT '',
    CreditoFactura DOUBLE NOT NULL DEFAULT 0,
    CreditoUsado DOUBLE NOT NULL DEFAULT 0,
    Estado INT NOT NULL DEFAULT 1,
    EsCliente INT NOT NULL DEFAULT 1,
    EsProveedor INT NOT NULL DEFAULT 0,
    EsTrabajador INT NOT NULL DEFAULT 0,
    EsOtro INT NOT NULL DEFAULT 0,
    PRIMARY KEY (IdCompany, RUT)
) ENGINE=InnoDB DEFAULT CHARSET=utf8mb4;

-- Products. CodIdBasico is the 10-digit zero-padded code the client looks up; the four columns of
-- the product search's concat() are NOT NULL so that no product is hidden.
CREATE TABLE MelmeTecProducto (
    IdCompany INT NOT NULL,
    CodIdBasico VARCHAR(30) NOT NULL,
    CodIdAmpliado VARCHAR(30) NOT NULL DEFAULT '',
    CodBarra VARCHAR(60) NOT NULL DEFAULT '',
    Descripcion VARCHAR(200) NOT NULL DEFAULT '',
    Direccion VARCHAR(100) NOT NULL DEFAULT '',
    Medida VARCHAR(20) NOT NULL DEFAULT 'UNIDAD',
    Impuesto INT NOT NULL DEFAULT 0,
    Costo DOUBLE NOT NULL DEFAULT 0,
    CostoNeto DOUBLE NOT NULL DEFAULT 0,
    Margen DOUBLE NOT NULL DEFAULT 0,
    PrecioVenta DOUBLE NOT NULL DEFAULT 0,
    PrecioNeto DOUBLE NOT NULL DEFAULT 0,
    PrecioVenta2 DOUBLE NOT NULL DEFAULT 0,
    PrecioNeto2 DOUBLE NOT NULL DEFAULT 0,
    Margen2 DOUBLE NOT NULL DEFAULT 0,
    CantP1 DOUBLE NOT NULL DEFAULT 1,
    UnidadP1 VARCHAR(20) NOT NULL DEFAULT 'UNIDAD',
    Estado INT NOT NULL DEFAULT 1,
    EsCompuesto INT NOT NULL DEFAULT 0,
    Idfamilia INT NOT NULL DEFAULT 0,
    Marca INT NOT NULL DEFAULT 0,
    PorKilo INT NOT NULL DEFAULT 0,
    bodega DOUBLE NOT NULL DEFAULT 0,
    sala DOUBLE NOT NULL DEFAULT 0,
    Exis DOUBLE NOT NULL DEFAULT 0,
    Min DOUBLE NOT NULL DEFAULT 0,
    Max DOUBLE NOT NULL DEFAULT 0,
    RutUltimoProveedor VARCHAR(30) NOT NULL DEFAULT '',
    Envase VARCHAR(60) NOT NULL DEFAULT '',
    CodIdBasicoPadre VARCHAR(30) NOT NULL DEFAULT '',
    TipoActivo VARCHAR(30) NOT NULL DEFAULT '',
    NroRegistro VARCHAR(60) NOT NULL DEFAULT '',
    Familia VARCHAR(100) NOT NULL DEFAULT '',
    PRIMARY KEY (IdCompany, CodIdBasico)
) ENGINE=InnoDB DEFAULT CHARSET=utf8mb4;

-- Transaction headers, in the column order ImpTx reads by position (4 FECHA, 14 ITEM(S),
-- 16 CONTADO, 17 CREDITO). impfactura 100 = waiting for the print station, 200 = printed.
CREATE TABLE MelmeTecTxC (
    IdCompany INT NOT NULL,
    Idtipotx INT NOT NULL,
    Idtx BIGINT NOT NULL,
    Fectxserver DATETIME NULL,
    Fectxclient DATETIME NULL,
    IdUser VARCHAR(60) NOT NULL DEFAULT '',
    IdUserAutDcto VARCHAR(60) NOT NULL DEFAULT '',
    SubTotal DOUBLE NOT NULL DEFAULT 0,
    Dcto DOUBLE NOT NULL DEFAULT 0,
    Total DOUBLE NOT NULL DEFAULT 0,
    Costo DOUBLE NOT NULL DEFAULT 0,
    Margen DOUBLE NOT NULL DEFAULT 0,
    DctoAplicado DOUBLE NOT NULL DEFAULT 0,
    MargenDcto DOUBLE NOT NULL DEFAULT 0,
    Items DOUBLE NOT NULL DEFAULT 0,
    IdEstacion VARCHAR(100) NOT NULL,
    Contado DOUBLE NOT NULL DEFAULT 0,
    Credito DOUBLE NOT NULL DEFAULT 0,
    Cobrado DOUBLE NOT NULL DEFAULT 0,
    IdtipotxPadre INT NOT NULL DEFAULT 0,
    IdtxPadre BIGINT NOT NULL DEFAULT 0,
    IdEstacionPadre VARCHAR(100) NOT NULL DEFAULT '',
    IdCompanyUserAutDcto INT NOT NULL DEFAULT 0,
    IdCompanyUser INT NOT NULL DEFAULT 0,
    IdAlmO INT NOT NULL DEFAULT 0,
    IdAlmD INT NOT NULL DEFAULT 0,
    motivo VARCHAR(200) NULL,
    DAmpliado VARCHAR(200) NOT NULL DEFAULT '',
    IdBen VARCHAR(30) NOT NULL DEFAULT '',
    Referencia VARCHAR(200) NOT NULL DEFAULT '',
    IdBarcode VARCHAR(60) NOT NULL DEFAULT '',
    Estado INT NOT NULL DEFAULT 1,
    excento DOUBLE NOT NULL DEFAULT 0,
    imponible DOUBLE NOT NULL DEFAULT 0,
    impuesto DOUBLE NOT NULL DEFAULT 0,
    totalimp DOUBLE NOT NULL DEFAULT 0,
    UserVendedor VARCHAR(60) NOT NULL DEFAULT '',
    tasa DOUBLE NOT NULL DEFAULT 0,
    impfactura INT NOT NULL DEFAULT 0,
    PRIMARY KEY (IdCompany, Idtipotx, IdEstacion, Idtx)
) ENGINE=InnoDB DEFAULT CHARSET=utf8mb4;

-- Transaction lines; Cant is stored with the sign sent.
CREATE TABLE MelmeTecTxD (
    Id BIGINT NOT NULL AUTO_INCREMENT PRIMARY KEY,
    IdCompany INT NOT NULL,
    Idtipotx INT NOT NULL,
    Idtx BIGINT NOT NULL,
    IdEstacion VARCHAR(100) NOT NULL,
    Fectxclient DATETIME NULL,
    IdAlm INT NOT NULL DEFAULT 0,
    CodIdBasico VARCHAR(30) NOT NULL DEFAULT '',
    Descripcion VARCHAR(200) NOT NULL DEFAULT '',
    Precio DOUBLE NOT NULL DEFAULT 0,
    Dcto DOUBLE NOT NULL DEFAULT 0,
    Cant DOUBLE NOT NULL DEFAULT 0,
    Total DOUBLE NOT NULL DEFAULT 0,
    Costo DOUBLE NOT NULL DEFAULT 0,
    Margen DOUBLE NOT NULL DEFAULT 0,
    LoginAut VARCHAR(60) NOT NULL DEFAULT '',
    IdCompanyUserAut VARCHAR(100) NOT NULL DEFAULT '',  -- a purchase line carries the supplier's name here
    Seriales VARCHAR(200) NOT NULL DEFAULT '',
    Impuesto INT NOT NULL DEFAULT 0,
    MontoImpuesto DOUBLE NOT NULL DEFAULT 0,
    tasa DOUBLE NOT NULL DEFAULT 0,
    IdUser VARCHAR(60) NOT NULL DEFAULT '',
    IdUserAutDcto VARCHAR(60) NOT NULL DEFAULT '',
    KEY (IdCompany, Idtipotx, IdEstacion, Idtx),
    KEY (IdCompany, CodIdBasico, IdAlm)
) ENGINE=InnoDB DEFAULT CHARSET=utf8mb4;

-- Payments, in the FormaPago order: exactly 10 columns before Efectivo (ImpTx reads 10-23 by
-- position). Caja is the station's open register when the payment was stored.
CREATE TABLE MelmeTecTxP (
    IdCompany INT NOT NULL,
    Idtipotx INT NOT NULL,
    Idtx BIGINT NOT NULL,
    IdEstacion VARCHAR(100) NOT NULL,
    Fectxserver DATETIME NULL,
    Fectxclient DATETIME NULL,
    Caja INT NOT NULL DEFAULT 0,
    MontoPagar DOUBLE NOT NULL DEFAULT 0,
    Contado DOUBLE NOT NULL DEFAULT 0,
    Credito DOUBLE NOT NULL DEFAULT 0,
    Efectivo DOUBLE NOT NULL DEFAULT 0,
    Vuelto DOUBLE NOT NULL DEFAULT 0,
    Tarjeta DOUBLE NOT NULL DEFAULT 0,
    TarjetaD VARCHAR(60) NOT NULL DEFAULT '',
    Cheque DOUBLE NOT NULL DEFAULT 0,
    ChequeD VARCHAR(60) NOT NULL DEFAULT '',
    Tipo01 DOUBLE NOT NULL DEFAULT 0,
    Tipo01D VARCHAR(60) NOT NULL DEFAULT '',
    Tipo02 DOUBLE NOT NULL DEFAULT 0,
    Tipo02D VARCHAR(60) NOT NULL DEFAULT '',
    Tipo03 DOUBLE NOT NULL DEFAULT 0,
    Tipo03D VARCHAR(60) NOT NULL DEFAULT '',
    Tipo04 DOUBLE NOT NULL DEFAULT 0,
    Tipo04D VARCHAR(60) NOT NULL DEFAULT '',
    IdResponsable VARCHAR(30) NOT NULL DEFAULT '',
    Descrip VARCHAR(200) NOT NULL DEFAULT '',
    IdCompanyUser INT NOT NULL DEFAULT 0,
    Login VARCHAR(60) NOT NULL DEFAULT '',
    Imponible DOUBLE NOT NULL DEFAULT 0,
    excento DOUBLE NOT NULL DEFAULT 0,
    impuesto DOUBLE NOT NULL DEFAULT 0,
    total DOUBLE NOT NULL DEFAULT 0,
    tasax DOUBLE NOT NULL DEFAULT 0,
    PRIMARY KEY (IdCompany, Idtipotx, IdEstacion, Idtx)
) ENGINE=InnoDB DEFAULT CHARSET=utf8mb4;

-- ---------------------------------------------------------------------------------------------
-- Reference rows.

INSERT INTO MelmeTecCompany (Id, Nombre, Estado, fecreg, feclic, correorep, token, comercio, licnom,
    AlmacenVentaEstacion, FactorDolarCash, FactorDolarPaypal, FactorDolarZelle, CD,
    LitEfectivo, LitTarjeta, LitCheque, LitO01, LitO02, LitO03, LitO04, txVenta,
    FormatoFactura, FormatoPresupuesto, FormatoBoleta, FormatoNECJA, ModificaPrecio,
    impboletafactura, impmeson, impmovcaja, impinventario, numcaja, CajaActual,
    MonedaP, MonedaS, Moneda3, Moneda4, checkventanega)
VALUES (1, 'MELMETEC DEMO', 1, '2024-01-01 00:00:00', '2099-12-31 00:00:00', 'demo@melmetec.test', 'EMPRESA-1',
    'MELMETEC DEMO', 'DEMO', 1, 1, 1, 1, 2,
    'EFECTIVO', 'TARJETA', 'CHEQUE', 'TRANSFERENCIA', 'ZELLE', 'PAYPAL', 'OTROS', '1,2-1',
    'CARTA', 'CARTA', 'TICKET', 'TICKET', 1,
    'MELMETEC_RAW', 'MELMETEC_RAW', 'MELMETEC_RAW', 'MELMETEC_INV', 1, 1,
    'PESO', 'DOLAR', 'EURO', 'BOLIVAR', 1);

-- One station of each type the client branches on. The tokens are placeholders until
-- scripts/backend.sh station TOKEN [TYPE] registers the running program's IdEstacion().
INSERT INTO MelmeTecCompanyEstacion (IdCompany, token, etiqueta, Nombre, Estado, fecreg, tipoestacion, CajaActual, numcaja,
    IdAlmVta, IdUbi, impboletafactura, impmeson, impmovcaja, impinventario, PrinterType,
    prefijofactura, prefijonota, encabezadofactura, piefactura, encabezadonota, pienota, coliventa, txVenta)
VALUES
    (1, 'ESTACION-100', 'CAJA 1', 'CAJA1', 1, '2024-01-01 00:00:00', 100, 0, 1, 1, 1,
     'MELMETEC_RAW', 'MELMETEC_RAW', 'MELMETEC_RAW', 'MELMETEC_INV', 'Generic/Text', '001-001-01-', '001-001-02-',
     '{"efactura": ["MELMETEC DEMO", "RUT 76.000.000-0", "AV. PRINCIPAL 123"]}', '{"pfactura": ["GRACIAS POR SU COMPRA"]}',
     '{"enota": ["MELMETEC DEMO", "NOTA"]}', '{"pnota": ["GRACIAS"]}', 40, '1,2-1'),
    (1, 'ESTACION-500', 'SERVIDOR IMPRESION', 'IMPRESION', 1, '2024-01-01 00:00:00', 500, 0, 0, 1, 1,
     'MELMETEC_RAW', 'MELMETEC_RAW', 'MELMETEC_RAW', 'MELMETEC_INV', 'Generic/Text', '001-001-01-', '001-001-02-',
     '{"efactura":[]}', '{"pfactura":[]}', '{"enota":[]}', '{"pnota":[]}', 40, '1,2-1'),
    (1, 'ESTACION-400', 'ETIQUETAS 400', 'ETIQ400', 1, '2024-01-01 00:00:00', 400, 0, 0, 1, 1,
     'MELMETEC_RAW', 'MELMETEC_RAW', 'MELMETEC_RAW', 'MELMETEC_INV', 'Generic/Text', '', '',
     '{"efactura":[]}', '{"pfactura":[]}', '{"enota":[]}', '{"pnota":[]}', 40, '1,2-1'),
    (1, 'ESTACION-420', 'ETIQUETAS 420', 'ETIQ420', 1, '2024-01-01 00:00:00', 420, 0, 0, 1, 1,
     'MELMETEC_RAW', 'MELMETEC_RAW', 'MELMETEC_RAW', 'MELMETEC_INV', 'Generic/Text', '', '',
     '{"efactura":[]}', '{"pfactura":[]}', '{"enota":[]}', '{"pnota":[]}', 40, '1,2-1');

-- Passwords are stored as typed: admin/admin authorises discounts and returns, cajero/cajero does not.
INSERT INTO MelmeTecUsers (IdCompany, login, Nombre, Correo, password, idnivel, NombreNivel,
    AutorizaDcto, AutorizaDev, AutorizaArqueo, AutorizaCompra, AutorizaDvta) VALUES
    (1, 'admin', 'ADMINISTRADOR', 'admin@melmetec.test', 'admin', 1000, 'ADMINISTRADOR', 1, 1, 1, 1, 1),
    (1, 'cajero', 'CAJERO UNO', 'cajero@melmetec.test', 'cajero', 3000, 'CAJERO', 0, 0, 0, 0, 0);

INSERT INTO MelmeTecTx (Idtipotx, Titulo, TitCto, Inventario, Caja) VALUES
    (1, 'BOLETA', 'BOL', -1, 1),
    (2, 'FACTURA', 'FAC', -1, 1),
    (3, 'DEVOLUCION', 'DEV', 1, -1),
    (4, 'ENTRADA DE CAJA', 'ENT', 0, 1),
    (5, 'SALIDA DE CAJA', 'SAL', 0, -1),
    (6, 'ARQUEO DE CAJA', 'ARQ', 0, 0),
    (7, 'COMPRA', 'COM', 1, 0),
    (8, 'AJUSTE DE INVENTARIO', 'AJU', 1, 0),
    (9, 'TRASLADO', 'TRA', 1, 0),
    (10, 'CARGA DE INVENTARIO', 'CAR', 1, 0),
    (11, 'GUIA DE MESON', 'GUI', 0, 0),
    (15, 'NOTA DE VENTA', 'NOT', -1, 1),
    (22, 'PEDIDO DE MESON', 'PED', 0, 0);

INSERT INTO MelmeTecAlmacen (IdCompany, IdAlm, Nombre, IdUbi) VALUES
    (1, 1, 'SALA', 1),
    (1, 2, 'BODEGA', 1);

INSERT INTO MelmeTecUbicacion (IdCompany, IdUbi, nombre, Descripcion, AlmacenProduccion) VALUES
    (1, 1, 'LOCAL', 'LOCAL PRINCIPAL', 1);

INSERT INTO MelmeTecRESMesas (idcompany, Id, Nombre, Mesonero) VALUES
    (1, 1, 'MESA 1', 'cajero');

INSERT INTO PosUpvarios (IdCompany, IdVarios, TipoItem, Item, Valor) VALUES
    (1, 0, 0, 'Exento', 0),
    (1, 1, 0, 'IVA', 0.15),
    (1, 0, 2, 'General', 0),
    (1, 1, 2, 'Bebidas', 0),
    (1, 2, 2, 'Abarrotes', 0);

INSERT INTO PosUpc_marcas (IdCompany, idmarca, nombre, idfabricante) VALUES
    (1, 0, 'SIN MARCA', 0),
    (1, 1, 'MELME', 0);

INSERT INTO PosUpclientes (IdCompany, RUT, Nombre, Fono, Direccion, Comuna, Giro) VALUES
    (1, '11111111-1', 'CLIENTE DE PRUEBA', '555-0100', 'CALLE UNO 1', 'CENTRO', 'PARTICULAR');

INSERT INTO MelmeTecProducto (IdCompany, CodIdBasico, CodIdAmpliado, CodBarra, Descripcion, Medida, Impuesto,
    Costo, CostoNeto, Margen, PrecioVenta, PrecioNeto, PrecioVenta2, CantP1, UnidadP1, Estado, EsCompuesto,
    Idfamilia, Marca, PorKilo) VALUES
    (1, '0000000001', '0001', '7800000000016', 'GASEOSA COLA 1.5L', 'UNIDAD', 1, 1000, 1150, 30.43, 1500, 1304.35, 8400, 6, 'PACK', 1, 0, 1, 1, 0),
    (1, '0000000002', '0002', '7800000000023', 'ARROZ GRADO 1 1KG', 'UNIDAD', 1, 800, 920, 30.43, 1200, 1043.48, 0, 1, 'UNIDAD', 1, 0, 2, 0, 0),
    (1, '0000000003', '0003', '7800000000030', 'QUESO GAUDA', 'KILO', 0, 6000, 6000, 50, 9000, 9000, 0, 1, 'KILO', 1, 0, 0, 0, 1),
    (1, '0000000004', '0004', '', 'SERVICIO DE ENTREGA', 'UNIDAD', 0, 0, 0, 0, 2000, 2000, 0, 1, 'UNIDAD', 1, 9, 0, 0, 0);

-- The opening stock: one stock load (type 10, as ImportComercioPro writes it) with each product in
-- SALA and BODEGA, so the product search, which lists what has moved in the sale warehouse, finds them.
INSERT INTO MelmeTecTxC (IdCompany, Idtipotx, Idtx, Fectxserver, Fectxclient, IdUser, Items, IdEstacion, IdAlmO, IdAlmD) VALUES
    (1, 10, 1, '2024-01-01 00:00:00', '2024-01-01 00:00:00', 'admin', 6, 'CAJA1', 1, 1);

INSERT INTO MelmeTecTxD (IdCompany, Idtipotx, Idtx, IdEstacion, Fectxclient, IdAlm, CodIdBasico, Descripcion, Precio, Cant, Total, Costo, Margen, LoginAut, IdCompanyUserAut) VALUES
    (1, 10, 1, 'CAJA1', '2024-01-01 00:00:00', 1, '0000000001', 'GASEOSA COLA 1.5L', 1500, 10, 15000, 1150, 30.43, 'admin', '1'),
    (1, 10, 1, 'CAJA1', '2024-01-01 00:00:00', 2, '0000000001', 'GASEOSA COLA 1.5L', 1500, 20, 30000, 1150, 30.43, 'admin', '1'),
    (1, 10, 1, 'CAJA1', '2024-01-01 00:00:00', 1, '0000000002', 'ARROZ GRADO 1 1KG', 1200, 30, 36000, 920, 30.43, 'admin', '1'),
    (1, 10, 1, 'CAJA1', '2024-01-01 00:00:00', 2, '0000000002', 'ARROZ GRADO 1 1KG', 1200, 60, 72000, 920, 30.43, 'admin', '1'),
    (1, 10, 1, 'CAJA1', '2024-01-01 00:00:00', 1, '0000000003', 'QUESO GAUDA', 9000, 5, 45000, 6000, 50, 'admin', '1'),
    (1, 10, 1, 'CAJA1', '2024-01-01 00:00:00', 2, '0000000003', 'QUESO GAUDA', 9000, 10, 90000, 6000, 50, 'admin', '1');

-- The published version that versionactual answers: this row when there is one (scripts/backend.sh
-- version X), else the stand-in's appSetting Version.
DROP TABLE IF EXISTS MelmeTecVersion;
CREATE TABLE MelmeTecVersion (Version VARCHAR(50) NOT NULL);
