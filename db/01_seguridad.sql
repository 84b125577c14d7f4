-- Company, users, profiles, permissions and the per-form actions of each profile.
USE dorraRio;

CREATE TABLE Empresas (
  IdEmpresa VARCHAR(10) PRIMARY KEY,
  Nombre VARCHAR(100) NOT NULL
);

CREATE TABLE Perfiles (
  IdPerfil INT PRIMARY KEY,
  Nombre VARCHAR(50) NOT NULL,
  Tipo VARCHAR(20) NOT NULL
);

CREATE TABLE Usuarios (
  Usuario VARCHAR(50) PRIMARY KEY,
  IdUsuario INT NOT NULL,
  Nombre VARCHAR(100) NOT NULL,
  IdPerfil INT NOT NULL,
  IdEmpresa VARCHAR(10) NOT NULL,
  Correo VARCHAR(100) NOT NULL DEFAULT ''
);

CREATE TABLE PermisosUsuario (
  Usuario VARCHAR(50) NOT NULL,
  Permiso VARCHAR(50) NOT NULL,
  PRIMARY KEY (Usuario, Permiso)
);

CREATE TABLE AccionesPerfil (
  IdPerfil INT NOT NULL,
  Forma VARCHAR(100) NOT NULL,
  alta BOOLEAN NOT NULL,
  cambio BOOLEAN NOT NULL,
  consulta BOOLEAN NOT NULL,
  baja BOOLEAN NOT NULL,
  PRIMARY KEY (IdPerfil, Forma)
);

INSERT INTO Empresas VALUES ('1', 'DORRA RIO');
INSERT INTO Perfiles VALUES (1, 'ADMINISTRADOR', 'INCLUYENTE'), (2, 'CAPTURISTA', 'INCLUYENTE');
INSERT INTO Usuarios VALUES ('ADMIN', 1, 'ADMINISTRADOR DEL SISTEMA', 1, '1', 'admin@dorrario.example'),
                            ('CAPTURA', 2, 'CAPTURISTA DE PRUEBA', 2, '1', 'captura@dorrario.example');
INSERT INTO PermisosUsuario VALUES ('ADMIN', 'SOLICITUDES_ORDENCOMPRA'), ('ADMIN', 'AUTORIZAR_ORDENCOMPRA'),
                                   ('ADMIN', 'CREAR_COTIZACIONES'), ('ADMIN', 'BDP_DESCARGARANEXOS'), ('ADMIN', 'BDP_CAPTURARCOTIZACION'),
                                   ('ADMIN', 'BDP_COTIZACIONIXRARIO');

DELIMITER $$

CREATE PROCEDURE ChecaPermisoDeUsuario(IN ParCadUsuario VARCHAR(50), IN ParCadPermiso VARCHAR(50), OUT ParBitTienePermiso BOOLEAN)
BEGIN
  SET ParBitTienePermiso = EXISTS(SELECT 1 FROM PermisosUsuario WHERE Usuario = ParCadUsuario AND Permiso = ParCadPermiso);
END$$

CREATE PROCEDURE AccionesPerfilForma(IN ParCadUsuario VARCHAR(50), IN ParCadForma VARCHAR(100))
BEGIN
  SELECT a.alta, a.cambio, a.consulta, a.baja
  FROM AccionesPerfil a JOIN Usuarios u ON u.IdPerfil = a.IdPerfil
  WHERE u.Usuario = ParCadUsuario AND a.Forma = ParCadForma;
END$$

DELIMITER ;

-- Actions of each profile on the screens that ask for them (new, modify, query, delete).
INSERT INTO AccionesPerfil VALUES
  (1, 'frmAbcBdp', 1, 1, 1, 1), (2, 'frmAbcBdp', 0, 0, 1, 0),
  (1, 'frmAsignaCuentasContables', 1, 1, 1, 1), (2, 'frmAsignaCuentasContables', 0, 0, 1, 0),
  (1, 'frmPresupuesto', 1, 1, 1, 1), (2, 'frmPresupuesto', 0, 0, 1, 0),
  (1, 'frmPrincipalSolicitudes', 1, 1, 1, 1), (2, 'frmPrincipalSolicitudes', 1, 0, 1, 0),
  (1, 'frmSolicitudOrdenCompra', 1, 1, 1, 1), (2, 'frmSolicitudOrdenCompra', 0, 0, 1, 0),
  (1, 'frmPrincipalCotizaciones', 1, 1, 1, 1), (2, 'frmPrincipalCotizaciones', 0, 0, 1, 0),
  (1, 'frmPrincipalOrdenesCompra', 1, 1, 1, 1), (2, 'frmPrincipalOrdenesCompra', 0, 0, 1, 0);
