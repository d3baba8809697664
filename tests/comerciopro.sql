-- A small ComercioPro 2.x database, the source that ImportComercioPro migrates (tests/comerciopro.sh
-- loads it): the tables the form reads, varios (taxes TIPOITEM 0, families 2), C_Marcas,
-- Clientes, producto and stock. utf8mb4, since MySql.Data 6.9 cannot read utf8mb3 text.
SET NAMES utf8mb4;

CREATE TABLE varios (
    IDVARIOS INT NOT NULL PRIMARY KEY,
    TIPOITEM INT NOT NULL,
    ITEM VARCHAR(60) NOT NULL,
    VALOR DOUBLE NOT NULL DEFAULT 0
) ENGINE=InnoDB DEFAULT CHARSET=utf8mb4;

-- The form names the table both Varios and varios: ComercioPro ran where table names ignore case.
CREATE VIEW Varios AS SELECT * FROM varios;

CREATE TABLE C_Marcas (
    id_marca INT NOT NULL PRIMARY KEY,
    nombre VARCHAR(60) NOT NULL
) ENGINE=InnoDB DEFAULT CHARSET=utf8mb4;

CREATE TABLE Clientes (
    RUT VARCHAR(20) NOT NULL PRIMARY KEY,
    Nombre VARCHAR(100) NOT NULL,
    Direccion VARCHAR(100) NOT NULL DEFAULT '',
    Comuna VARCHAR(60) NOT NULL DEFAULT '',
    Fono VARCHAR(30) NOT NULL DEFAULT '',
    Giro VARCHAR(60) NOT NULL DEFAULT '',
    DeudaMaxBoleta DOUBLE NOT NULL DEFAULT 0,
    FechaIngreso DATE NULL
) ENGINE=InnoDB DEFAULT CHARSET=utf8mb4;

CREATE TABLE producto (
    CodIdBasico VARCHAR(20) NULL,
    CodBarra VARCHAR(30) NOT NULL DEFAULT '',
    Descripcion VARCHAR(100) NOT NULL,
    Medida VARCHAR(20) NOT NULL DEFAULT 'UNIDAD',
    Impuesto INT NOT NULL,
    Costo DOUBLE NOT NULL DEFAULT 0,
    Margen DOUBLE NOT NULL DEFAULT 0,
    PrecioVenta DOUBLE NOT NULL DEFAULT 0,
    TipoActivo VARCHAR(20) NOT NULL DEFAULT '',
    NroRegistro VARCHAR(30) NOT NULL DEFAULT '',
    CostoNeto DOUBLE NOT NULL DEFAULT 0,
    PrecioNeto DOUBLE NOT NULL DEFAULT 0,
    Estado VARCHAR(10) NOT NULL DEFAULT 'ACTIVO',
    Familia VARCHAR(60) NOT NULL DEFAULT '',
    RutUltimoProveedor VARCHAR(20) NOT NULL DEFAULT '',
    Margen2 DOUBLE NOT NULL DEFAULT 0,
    PrecioVenta2 DOUBLE NOT NULL DEFAULT 0,
    PrecioNeto2 DOUBLE NOT NULL DEFAULT 0,
    Envase VARCHAR(30) NOT NULL DEFAULT ''
) ENGINE=InnoDB DEFAULT CHARSET=utf8mb4;

CREATE TABLE stock (
    CodIdBasico VARCHAR(20) NOT NULL PRIMARY KEY,
    MinNegocio DOUBLE NOT NULL DEFAULT 0,
    MaxNegocio DOUBLE NOT NULL DEFAULT 0,
    ActualNegocio DOUBLE NOT NULL DEFAULT 0,
    ActualSala DOUBLE NOT NULL DEFAULT 0,
    ActuaBod DOUBLE NOT NULL DEFAULT 0
) ENGINE=InnoDB DEFAULT CHARSET=utf8mb4;

INSERT INTO varios VALUES
    (1, 0, 'IVA', 0.19),
    (2, 0, 'Exento', 1),
    (3, 2, 'Bebidas', 0),
    (4, 2, 'Lácteos', 0);

INSERT INTO C_Marcas VALUES (1, 'Colún'), (2, 'Andina');

INSERT INTO Clientes VALUES
    ('12345678-9', 'JUAN PÉREZ', 'LOS AROMOS 12', 'ÑUÑOA', '555-0101', 'PARTICULAR', 50000, '2019-03-01'),
    ('76543210-K', 'COMERCIAL SUR & CIA LTDA', 'AV. SUR 300', 'TALCA', '555-0202', 'ALMACEN', 200000, NULL);

INSERT INTO producto (CodIdBasico, CodBarra, Descripcion, Medida, Impuesto, Costo, Margen, PrecioVenta, CostoNeto,
    PrecioNeto, Estado, Familia, RutUltimoProveedor, PrecioVenta2, Envase) VALUES
    ('101', '7801620001011', 'Bebida cola 2L', 'UNIDAD', 1, 840.34, 50, 1500, 1000, 1260.5, 'ACTIVO', 'Bebidas', '96000000-1', 8500, 'Botella'),
    ('102', '7802920001026', 'Leche entera 1L', 'UNIDAD', 1, 588.24, 40, 980, 700, 823.53, 'ACTIVO', 'Lácteos', '', 0, 'Caja'),
    ('103', '', 'Queso mantecoso', 'KILO', 2, 5000, 60, 8000, 5000, 8000, 'ACTIVO', 'Lácteos', '', 0, ''),
    ('', '', 'Sin código', 'UNIDAD', 1, 0, 0, 0, 0, 0, 'ACTIVO', '', '', 0, '');

INSERT INTO stock VALUES
    ('101', 5, 100, 60, 12, 48),
    ('102', 2, 50, 6, 6, 0),
    ('103', 1, 20, 12.5, 2.5, 10);
