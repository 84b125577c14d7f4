-- Companies' commercial structure: regions, zones, branches, salespeople, clients and articles.
USE cli;

CREATE TABLE Regiones (
  Id_Region VARCHAR(10) PRIMARY KEY,
  Id_Empresa VARCHAR(10) NOT NULL,
  Nombre VARCHAR(100) NOT NULL
);

CREATE TABLE Zonas (
  Id_Zona VARCHAR(10) PRIMARY KEY,
  Id_Region VARCHAR(10) NOT NULL,
  Nombre VARCHAR(100) NOT NULL
);

CREATE TABLE Sucursales (
  Id_Sucursal VARCHAR(10) PRIMARY KEY,
  Id_Zona VARCHAR(10) NOT NULL,
  Id_Empresa VARCHAR(10) NOT NULL,
  Nombre VARCHAR(100) NOT NULL
);

CREATE TABLE Vendedores (
  Id_Vendedor VARCHAR(10) PRIMARY KEY,
  Nombre VARCHAR(100) NOT NULL,
  Correo VARCHAR(100) NOT NULL DEFAULT '',
  Id_Sucursal VARCHAR(10) NOT NULL,
  Id_Empresa VARCHAR(10) NOT NULL,
  Activo BOOLEAN NOT NULL DEFAULT 1
);

CREATE TABLE Clientes (
  Id_Cliente VARCHAR(20) PRIMARY KEY,
  Nombre VARCHAR(150) NOT NULL,
  Rfc VARCHAR(13) NOT NULL,
  Id_Sucursal VARCHAR(10) NOT NULL,
  Id_Vendedor VARCHAR(10) NOT NULL
);

INSERT INTO dorraRio.Empresas VALUES ('2', 'DORRA RIO EXPORTACIONES');
INSERT INTO Regiones VALUES ('1', '1', 'NORTE'), ('2', '1', 'CENTRO'), ('3', '1', 'SUR'), ('4', '2', 'FRONTERA');
INSERT INTO Zonas VALUES ('11', '1', 'MONTERREY'), ('12', '1', 'CHIHUAHUA'), ('21', '2', 'BAJIO'), ('31', '3', 'PENINSULA'), ('41', '4', 'TIJUANA');
INSERT INTO Sucursales VALUES ('MTY', '11', '1', 'MONTERREY'), ('CUU', '12', '1', 'CHIHUAHUA'), ('LEO', '21', '1', 'LEON'),
  ('QRO', '21', '1', 'QUERETARO'), ('MID', '31', '1', 'MERIDA'), ('TIJ', '41', '2', 'TIJUANA');
INSERT INTO Vendedores VALUES ('V001', 'JUAN PEREZ LOPEZ', 'juan.perez@dorrario.example', 'MTY', '1', 1),
  ('V002', 'MARIA GARCIA RUIZ', 'maria.garcia@dorrario.example', 'LEO', '1', 1),
  ('V003', 'PEDRO SANCHEZ DIAZ', 'pedro.sanchez@dorrario.example', 'MID', '1', 1),
  ('V004', 'LAURA TORRES VEGA', 'laura.torres@dorrario.example', 'TIJ', '2', 1);
INSERT INTO Clientes VALUES ('1001', 'ABARROTES EL NORTE SA DE CV', 'ANO010101AB1', 'MTY', 'V001'),
  ('1002', 'DISTRIBUIDORA REGIOMONTANA SA', 'DRE020202CD2', 'MTY', 'V001'),
  ('1003', 'COMERCIAL DEL BAJIO SA DE CV', 'CBA030303EF3', 'LEO', 'V002'),
  ('1004', 'TIENDAS PENINSULARES SA', 'TPE040404GH4', 'MID', 'V003'),
  ('1005', 'IMPORTADORA FRONTERIZA SA', 'IFR050505IJ5', 'TIJ', 'V004');

USE alm;

CREATE TABLE Articulos (
  Articulo VARCHAR(20) PRIMARY KEY,
  Nombre VARCHAR(150) NOT NULL,
  unidadvta VARCHAR(20) NOT NULL,
  capacidad_operacion DECIMAL(12,4) NOT NULL
);

INSERT INTO Articulos VALUES ('A100', 'ACEITE MOTOR 15W40 CUBETA 19L', 'CUBETA', 19), ('A200', 'ACEITE MOTOR 5W30 CAJA 12X1L', 'CAJA', 12),
  ('A300', 'ANTICONGELANTE GARRAFA 4L', 'GARRAFA', 4), ('A400', 'ACEITE HIDRAULICO TAMBOR 208L', 'TAMBOR', 208);
