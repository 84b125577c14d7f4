-- Purchase requests: header, lines with their attachment, ROI articles, status changes; the
-- suppliers and the search catalogues.
USE bdp;

CREATE TABLE EstatusSolicitud (
  idEstatus INT PRIMARY KEY,
  descripcion VARCHAR(100) NOT NULL
);

-- The status changes that are allowed.
CREATE TABLE TransicionesEstatus (
  idEstatusAnterior INT NOT NULL,
  idEstatusNuevo INT NOT NULL,
  PRIMARY KEY (idEstatusAnterior, idEstatusNuevo)
);

CREATE TABLE Solicitudes (
  idSolicitud INT AUTO_INCREMENT PRIMARY KEY,
  idBdp INT NOT NULL,
  idCategoria INT NOT NULL,
  observaciones VARCHAR(500) NOT NULL,
  fechaHoraCreacion DATETIME NOT NULL,
  idVendedor VARCHAR(10) NULL,
  noAplicaVendedor BOOLEAN NOT NULL,
  idEstatus INT NOT NULL,
  usuario VARCHAR(50) NOT NULL,
  fum DATETIME NOT NULL DEFAULT NOW()
);

CREATE TABLE SolicitudDetalle (
  idSolicitud INT NOT NULL,
  renglon SMALLINT NOT NULL,
  idSubcategoria INT NOT NULL,
  concepto VARCHAR(200) NOT NULL,
  ctaContableConcepto VARCHAR(30) NOT NULL,
  cantidad INT NOT NULL,
  descripcion VARCHAR(400) NOT NULL,
  esBeneficiarioCliente BOOLEAN NOT NULL,
  esBeneficiarioPersonalizado BOOLEAN NOT NULL,
  idCliente VARCHAR(20) NULL,
  rfcCliente VARCHAR(13) NULL,
  descripcionCliente VARCHAR(400) NULL,
  nombreAnexoCapturado VARCHAR(200) NULL,
  extensionAnexoCapturado VARCHAR(20) NULL,
  archivoCapturado LONGBLOB NULL,
  usuarioAnexo VARCHAR(50) NULL,
  PRIMARY KEY (idSolicitud, renglon)
);

CREATE TABLE SolicitudItemsROI (
  idSolicitud INT NOT NULL,
  renglonSolicitud SMALLINT NOT NULL,
  renglonArticulo SMALLINT NOT NULL,
  articulo VARCHAR(20) NOT NULL,
  volumenEstimado DECIMAL(18,2) NOT NULL,
  precioVenta DECIMAL(18,2) NOT NULL,
  PRIMARY KEY (idSolicitud, renglonSolicitud, renglonArticulo)
);

CREATE TABLE SolicitudHistorialEstatus (
  idSolicitud INT NOT NULL,
  idEstatusAnterior INT NOT NULL,
  idEstatusNuevo INT NOT NULL,
  requiereAutorizacion BOOLEAN NOT NULL,
  usuario VARCHAR(50) NOT NULL,
  fecha DATETIME NOT NULL DEFAULT NOW()
);

CREATE TABLE Proveedores (
  idProveedor INT AUTO_INCREMENT PRIMARY KEY,
  tipoProveedor VARCHAR(20) NOT NULL,
  nombre VARCHAR(150) NOT NULL,
  rfc VARCHAR(13) NOT NULL
);

INSERT INTO EstatusSolicitud VALUES (1, 'En modificación por usuario'), (2, 'En espera de autorización'), (3, 'En cotización'),
  (4, 'Cancelada por usuario'), (5, 'Esperando respuesta Ixrario'), (6, 'Cancelada por dirección'),
  (7, 'Solicitud retirada del proceso de BDP'), (10, 'Aceptada por Ixrario'), (13, 'Cotización esperando autorización'),
  (14, 'Cotización autorizada'), (15, 'Orden de compra generada');
INSERT INTO TransicionesEstatus VALUES (1, 3), (2, 3), (2, 1), (3, 1), (1, 6), (2, 6), (3, 6), (1, 7), (2, 7), (3, 7),
  (3, 5), (5, 10), (5, 3), (10, 3), (3, 13), (13, 14), (13, 3), (14, 3);
INSERT INTO Proveedores (tipoProveedor, nombre, rfc) VALUES ('MORAL', 'PUBLICIDAD EXTERIOR DEL NORTE SA DE CV', 'PEN100101AA1'),
  ('MORAL', 'IMPRESOS Y DISPLAYS SA DE CV', 'IDI110202BB2'), ('FISICA', 'ROBERTO MENDEZ CRUZ', 'MECR800303CC3');

DELIMITER $$

-- The active BDP of the year and whether its system is open; an empty key when there is none.
CREATE PROCEDURE SolicitudBdpAnio(IN ParIntAnio INT)
BEGIN
  SELECT * FROM (SELECT CAST(idBdp AS CHAR) AS idBdp, abierto AS sistemaAbierto FROM Bdp WHERE anio = ParIntAnio AND activo = 1
                 UNION ALL SELECT '', 0) r LIMIT 1;
END$$

-- Without a BDP (its system closed) every category, so that existing requests can be consulted.
CREATE PROCEDURE SolicitudCategoriasCombo(IN ParCadIdBdp VARCHAR(20), IN ParCadUsuario VARCHAR(50))
BEGIN
  SELECT '-01' AS valor, '-- SELECCIONE --' AS texto
  UNION ALL
  SELECT * FROM (SELECT CAST(idCategoria AS CHAR), nombre FROM Categorias
                 WHERE ParCadIdBdp IS NULL OR ParCadIdBdp = '' OR idBdp = ParCadIdBdp ORDER BY nombre) c;
END$$

CREATE PROCEDURE SolicitudSubcategoriasCombo(IN ParCadIdBdp VARCHAR(20), IN ParCadUsuario VARCHAR(50), IN ParCadIdCategoria VARCHAR(20))
BEGIN
  SELECT '-01' AS valor, '-- SELECCIONE --' AS texto
  UNION ALL
  SELECT * FROM (SELECT CAST(idSubcategoria AS CHAR), nombre FROM Subcategorias WHERE idCategoria = ParCadIdCategoria ORDER BY nombre) s;
END$$

CREATE PROCEDURE SolicitudIndice(IN ParCadUsuario VARCHAR(50))
BEGIN
  SELECT s.idSolicitud, s.fechaHoraCreacion, c.nombre AS categoria, s.observaciones, IFNULL(v.Nombre, '') AS vendedor,
         e.descripcion AS estatus, s.usuario
  FROM Solicitudes s JOIN Categorias c ON c.idCategoria = s.idCategoria JOIN EstatusSolicitud e ON e.idEstatus = s.idEstatus
  LEFT JOIN cli.Vendedores v ON v.Id_Vendedor = s.idVendedor
  ORDER BY s.idSolicitud DESC;
END$$

-- Set 0: the header; set 1: its lines.
CREATE PROCEDURE SolicitudConsulta(IN ParCadIdSolicitud VARCHAR(20))
BEGIN
  SELECT idSolicitud, idBdp, idCategoria, observaciones, fechaHoraCreacion, IFNULL(idVendedor, '') AS idVendedor, noAplicaVendedor, idEstatus
  FROM Solicitudes WHERE idSolicitud = ParCadIdSolicitud;
  SELECT idSolicitud, renglon, idSubcategoria, concepto, ctaContableConcepto, cantidad, descripcion, esBeneficiarioCliente,
         esBeneficiarioPersonalizado, IFNULL(idCliente, '') AS idCliente, IFNULL(rfcCliente, '') AS rfcCliente,
         IFNULL(descripcionCliente, '') AS descripcionCliente
  FROM SolicitudDetalle WHERE idSolicitud = ParCadIdSolicitud ORDER BY renglon;
END$$

-- A new request of the BDP of its category, in modification by its user.
CREATE PROCEDURE SolicitudInserta(IN ParCadIdCategoria VARCHAR(20), IN ParCadObservaciones VARCHAR(500), IN ParDatFechaHoraCreacion DATETIME,
  IN ParCadIdVendedor VARCHAR(10), IN ParBitNoAplicaVendedor BOOLEAN, IN ParCadUsuario VARCHAR(50),
  OUT ParCadIdSolicitud VARCHAR(20), OUT ParBitOpExitosa BOOLEAN, OUT ParCadMsg VARCHAR(300))
proc: BEGIN
  DECLARE bdpCategoria INT;
  SET ParBitOpExitosa = 0, ParCadIdSolicitud = '';
  SELECT c.idBdp INTO bdpCategoria FROM Categorias c JOIN Bdp b ON b.idBdp = c.idBdp
  WHERE c.idCategoria = ParCadIdCategoria AND b.abierto = 1;
  IF bdpCategoria IS NULL THEN
    SET ParCadMsg = 'La categoría no pertenece a un BDP con el sistema abierto'; LEAVE proc;
  END IF;
  IF NOT ParBitNoAplicaVendedor AND NOT EXISTS(SELECT 1 FROM cli.Vendedores WHERE Id_Vendedor = ParCadIdVendedor) THEN
    SET ParCadMsg = 'El vendedor indicado no existe'; LEAVE proc;
  END IF;
  INSERT INTO Solicitudes (idBdp, idCategoria, observaciones, fechaHoraCreacion, idVendedor, noAplicaVendedor, idEstatus, usuario)
  VALUES (bdpCategoria, ParCadIdCategoria, ParCadObservaciones, ParDatFechaHoraCreacion, IF(ParBitNoAplicaVendedor, NULL, ParCadIdVendedor),
          ParBitNoAplicaVendedor, 1, ParCadUsuario);
  SET ParCadIdSolicitud = LAST_INSERT_ID(), ParBitOpExitosa = 1, ParCadMsg = 'Solicitud creada';
END$$

-- Replaces the lines of a request with the table given (JSON rows: renglon, idSubcategoria, concepto,
-- ctaContableConcepto, cantidad, descripcion, esBeneficiarioCliente, esBeneficiarioPersonalizado,
-- idCliente, rfcCliente, descripcionCliente). Lines kept keep their attachment and ROI articles.
CREATE PROCEDURE SolicitudDetalleGuarda(IN ParCadIdSolicitud VARCHAR(20), IN ParCadUsuario VARCHAR(50), IN ParTblDetalle LONGTEXT,
  OUT ParBitOpExitosa BOOLEAN, OUT ParCadMsg VARCHAR(300))
proc: BEGIN
  SET ParBitOpExitosa = 0;
  IF NOT EXISTS(SELECT 1 FROM Solicitudes WHERE idSolicitud = ParCadIdSolicitud AND idEstatus = 1) THEN
    SET ParCadMsg = 'La solicitud ya no está abierta a ser modificada por el usuario'; LEAVE proc;
  END IF;
  CREATE OR REPLACE TEMPORARY TABLE DetalleNuevo AS
  SELECT * FROM JSON_TABLE(ParTblDetalle, '$[*]' COLUMNS(
    renglon SMALLINT PATH '$[0]', idSubcategoria INT PATH '$[1]', concepto VARCHAR(200) PATH '$[2]', ctaContableConcepto VARCHAR(30) PATH '$[3]',
    cantidad INT PATH '$[4]', descripcion VARCHAR(400) PATH '$[5]', esBeneficiarioCliente BOOLEAN PATH '$[6]',
    esBeneficiarioPersonalizado BOOLEAN PATH '$[7]', idCliente VARCHAR(20) PATH '$[8]', rfcCliente VARCHAR(13) PATH '$[9]',
    descripcionCliente VARCHAR(400) PATH '$[10]')) j;
  IF EXISTS(SELECT 1 FROM DetalleNuevo d WHERE d.cantidad IS NULL OR d.cantidad < 1) THEN
    SET ParCadMsg = 'La cantidad de cada artículo debe ser mayor o igual a 1'; LEAVE proc;
  END IF;
  IF EXISTS(SELECT 1 FROM DetalleNuevo d WHERE NOT EXISTS(SELECT 1 FROM Subcategorias sc JOIN Solicitudes s ON s.idCategoria = sc.idCategoria
                                                         WHERE s.idSolicitud = ParCadIdSolicitud AND sc.idSubcategoria = d.idSubcategoria)) THEN
    SET ParCadMsg = 'Cada artículo debe tener una subcategoría de la categoría de la solicitud'; LEAVE proc;
  END IF;
  DELETE FROM SolicitudItemsROI WHERE idSolicitud = ParCadIdSolicitud AND renglonSolicitud NOT IN (SELECT renglon FROM DetalleNuevo);
  DELETE FROM SolicitudDetalle WHERE idSolicitud = ParCadIdSolicitud AND renglon NOT IN (SELECT renglon FROM DetalleNuevo);
  INSERT INTO SolicitudDetalle (idSolicitud, renglon, idSubcategoria, concepto, ctaContableConcepto, cantidad, descripcion, esBeneficiarioCliente,
                                esBeneficiarioPersonalizado, idCliente, rfcCliente, descripcionCliente)
  SELECT ParCadIdSolicitud, renglon, idSubcategoria, concepto, ctaContableConcepto, cantidad, descripcion, esBeneficiarioCliente,
         esBeneficiarioPersonalizado, idCliente, rfcCliente, descripcionCliente FROM DetalleNuevo
  ON DUPLICATE KEY UPDATE idSubcategoria = VALUES(idSubcategoria), concepto = VALUES(concepto), ctaContableConcepto = VALUES(ctaContableConcepto),
    cantidad = VALUES(cantidad), descripcion = VALUES(descripcion), esBeneficiarioCliente = VALUES(esBeneficiarioCliente),
    esBeneficiarioPersonalizado = VALUES(esBeneficiarioPersonalizado), idCliente = VALUES(idCliente), rfcCliente = VALUES(rfcCliente),
    descripcionCliente = VALUES(descripcionCliente);
  UPDATE Solicitudes SET fum = NOW() WHERE idSolicitud = ParCadIdSolicitud;
  DROP TEMPORARY TABLE DetalleNuevo;
  SET ParBitOpExitosa = 1, ParCadMsg = 'Solicitud actualizada';
END$$

-- Complete when every line whose subcategory requires justification has its ROI articles.
CREATE PROCEDURE SolicitudVerificaROI(IN ParCadIdSolicitud VARCHAR(20), OUT ParBitROICompleto BOOLEAN)
BEGIN
  SET ParBitROICompleto = NOT EXISTS(
    SELECT 1 FROM SolicitudDetalle d JOIN Subcategorias s ON s.idSubcategoria = d.idSubcategoria
    WHERE d.idSolicitud = ParCadIdSolicitud AND s.requiereJustificacion = 1
      AND NOT EXISTS(SELECT 1 FROM SolicitudItemsROI r WHERE r.idSolicitud = d.idSolicitud AND r.renglonSolicitud = d.renglon));
END$$

CREATE PROCEDURE SolicitudCancela(IN ParCadIdSolicitud VARCHAR(20), IN ParCadAnio VARCHAR(10), IN ParCadUsuario VARCHAR(50),
  OUT ParBitOpExitosa BOOLEAN, OUT ParCadMsg VARCHAR(300))
proc: BEGIN
  SET ParBitOpExitosa = 0;
  IF NOT EXISTS(SELECT 1 FROM Solicitudes WHERE idSolicitud = ParCadIdSolicitud AND idEstatus = 1) THEN
    SET ParCadMsg = 'Solo es posible cancelar una solicitud en modificación por el usuario'; LEAVE proc;
  END IF;
  INSERT INTO SolicitudHistorialEstatus (idSolicitud, idEstatusAnterior, idEstatusNuevo, requiereAutorizacion, usuario)
  VALUES (ParCadIdSolicitud, 1, 4, 0, ParCadUsuario);
  UPDATE Solicitudes SET idEstatus = 4, fum = NOW() WHERE idSolicitud = ParCadIdSolicitud;
  SET ParBitOpExitosa = 1, ParCadMsg = CONCAT('Solicitud ', ParCadIdSolicitud, ' cancelada');
END$$

CREATE PROCEDURE SolicitudCambiaEstatus(IN ParCadIdSolicitud VARCHAR(20), IN ParIntIdEstatusAnterior INT, IN ParIntIdEstatusNuevo INT,
  IN ParBitRequiereAutorizacion BOOLEAN, IN ParCadUsuario VARCHAR(50), OUT ParBitOpExitosa BOOLEAN, OUT ParCadMsg VARCHAR(300))
proc: BEGIN
  SET ParBitOpExitosa = 0;
  IF NOT EXISTS(SELECT 1 FROM Solicitudes WHERE idSolicitud = ParCadIdSolicitud AND idEstatus = ParIntIdEstatusAnterior) THEN
    SET ParCadMsg = 'La solicitud ya no se encuentra en el estatus indicado'; LEAVE proc;
  END IF;
  IF NOT EXISTS(SELECT 1 FROM TransicionesEstatus WHERE idEstatusAnterior = ParIntIdEstatusAnterior AND idEstatusNuevo = ParIntIdEstatusNuevo) THEN
    SET ParCadMsg = CONCAT('No es posible pasar la solicitud de "', (SELECT descripcion FROM EstatusSolicitud WHERE idEstatus = ParIntIdEstatusAnterior),
                           '" a "', IFNULL((SELECT descripcion FROM EstatusSolicitud WHERE idEstatus = ParIntIdEstatusNuevo), ParIntIdEstatusNuevo), '"');
    LEAVE proc;
  END IF;
  INSERT INTO SolicitudHistorialEstatus (idSolicitud, idEstatusAnterior, idEstatusNuevo, requiereAutorizacion, usuario)
  VALUES (ParCadIdSolicitud, ParIntIdEstatusAnterior, ParIntIdEstatusNuevo, ParBitRequiereAutorizacion, ParCadUsuario);
  UPDATE Solicitudes SET idEstatus = ParIntIdEstatusNuevo, fum = NOW() WHERE idSolicitud = ParCadIdSolicitud;
  SET ParBitOpExitosa = 1, ParCadMsg = CONCAT('Solicitud ', ParCadIdSolicitud, ': ', (SELECT descripcion FROM EstatusSolicitud WHERE idEstatus = ParIntIdEstatusNuevo));
END$$

-- The concepts of expense: the accounts related to the subcategories of the category ("-01": all).
CREATE PROCEDURE SolicitudCatalogoConceptos(IN ParCadIdBdp VARCHAR(20), IN ParCadIdCategoria VARCHAR(20), IN ParCadIdSubcategoria VARCHAR(20),
  IN ParCadSugerencia VARCHAR(100))
BEGIN
  SELECT cc.nombre AS concepto, c.idCategoria, c.nombre AS nombreCategoria, s.idSubcategoria, s.nombre AS nombreSubcategoria,
         cc.ctaContable AS cuentaContable
  FROM RelacionCatCtasContables r JOIN Categorias c ON c.idCategoria = r.idCategoria
  JOIN Subcategorias s ON s.idSubcategoria = r.idSubcategoria JOIN CuentasContables cc ON cc.ctaContable = r.ctaContable
  WHERE r.esSubcategoria = 1 AND r.idCategoria = ParCadIdCategoria AND (ParCadIdSubcategoria = '-01' OR r.idSubcategoria = ParCadIdSubcategoria)
    AND (ParCadIdBdp IS NULL OR ParCadIdBdp = '' OR r.idBdp = ParCadIdBdp)
    AND (cc.nombre LIKE CONCAT('%', ParCadSugerencia, '%') OR cc.ctaContable LIKE CONCAT('%', ParCadSugerencia, '%'))
  ORDER BY s.nombre, cc.nombre;
END$$

CREATE PROCEDURE SolicitudClienteDetalle(IN ParCadUsuario VARCHAR(50), IN ParIntIdCliente INT)
BEGIN
  SELECT Rfc AS rfc, Nombre AS nombre FROM cli.Clientes WHERE Id_Cliente = ParIntIdCliente;
END$$

-- The lines whose subcategory requires an attachment, with the subcategory's template.
CREATE PROCEDURE SolicitudAnexosListado(IN ParCadIdSolicitud VARCHAR(20))
BEGIN
  SELECT CAST(s.idBdp AS CHAR) AS idBdp, CAST(d.idSubcategoria AS CHAR) AS idSubcategoria, CAST(d.idSolicitud AS CHAR) AS idSolicitud,
         d.renglon, d.descripcion AS descripcionRenglon, IFNULL(sc.nombreArchivoAnexo, '') AS nombreAnexoPlantilla,
         IFNULL(d.nombreAnexoCapturado, '') AS nombreAnexoCapturado
  FROM SolicitudDetalle d JOIN Solicitudes s ON s.idSolicitud = d.idSolicitud JOIN Subcategorias sc ON sc.idSubcategoria = d.idSubcategoria
  WHERE d.idSolicitud = ParCadIdSolicitud AND sc.requiereAnexo = 1 ORDER BY d.renglon;
END$$

CREATE PROCEDURE SolicitudAnexoGuarda(IN ParCadIdBdp VARCHAR(20), IN ParCadIdSubcategoria VARCHAR(20), IN ParCadIdSolicitud VARCHAR(20),
  IN ParIntRenglon SMALLINT, IN ParCadNombreAnexoPlantilla VARCHAR(200), IN ParCadNombreAnexoCapturado VARCHAR(200), IN ParCadExtension VARCHAR(20),
  IN ParBinArchivo LONGBLOB, IN ParCadUsuario VARCHAR(50), OUT ParBitOpExitosa BOOLEAN, OUT ParCadMsg VARCHAR(300))
proc: BEGIN
  SET ParBitOpExitosa = 0;
  IF CHAR_LENGTH(ParCadNombreAnexoCapturado) > 200 THEN
    SET ParCadMsg = 'El nombre del archivo no debe exceder de 200 caracteres'; LEAVE proc;
  END IF;
  UPDATE SolicitudDetalle SET nombreAnexoCapturado = ParCadNombreAnexoCapturado, extensionAnexoCapturado = ParCadExtension,
         archivoCapturado = ParBinArchivo, usuarioAnexo = ParCadUsuario
  WHERE idSolicitud = ParCadIdSolicitud AND renglon = ParIntRenglon AND idSubcategoria = ParCadIdSubcategoria;
  IF ROW_COUNT() = 0 THEN
    SET ParCadMsg = 'No existe el artículo indicado de la solicitud'; LEAVE proc;
  END IF;
  SET ParBitOpExitosa = 1, ParCadMsg = CONCAT('Anexo ', ParCadNombreAnexoCapturado, ' guardado para el artículo ', ParIntRenglon);
END$$

-- The template of the line's subcategory, the file captured for the line, or (todos) every file
-- captured for the request.
CREATE PROCEDURE SolicitudAnexoDescarga(IN ParCadIdSolicitud VARCHAR(20), IN ParIntRenglon SMALLINT, IN ParBitPlantilla BOOLEAN,
  IN ParBitCapturado BOOLEAN, IN ParBitTodos BOOLEAN)
BEGIN
  SELECT d.renglon, IF(ParBitPlantilla, sc.nombreArchivoAnexo, NULL) AS nombreAnexoPlantilla, IF(ParBitPlantilla, sc.archivoAnexo, NULL) AS archivoAnexoPlantilla,
         IF(ParBitCapturado, d.nombreAnexoCapturado, NULL) AS nombreAnexoCapturado, IF(ParBitCapturado, d.archivoCapturado, NULL) AS archivoCapturado
  FROM SolicitudDetalle d JOIN Subcategorias sc ON sc.idSubcategoria = d.idSubcategoria
  WHERE d.idSolicitud = ParCadIdSolicitud AND (d.renglon = ParIntRenglon OR (ParBitTodos AND d.archivoCapturado IS NOT NULL))
  ORDER BY d.renglon;
END$$

CREATE PROCEDURE SolicitudAnexoElimina(IN ParCadIdSolicitud VARCHAR(20), IN ParIntRenglon SMALLINT, OUT ParBitOpExitosa BOOLEAN, OUT ParCadMsg VARCHAR(300))
proc: BEGIN
  SET ParBitOpExitosa = 0;
  UPDATE SolicitudDetalle SET nombreAnexoCapturado = NULL, extensionAnexoCapturado = NULL, archivoCapturado = NULL, usuarioAnexo = NULL
  WHERE idSolicitud = ParCadIdSolicitud AND renglon = ParIntRenglon AND archivoCapturado IS NOT NULL;
  IF ROW_COUNT() = 0 THEN
    SET ParCadMsg = 'El artículo no tiene ningún anexo capturado'; LEAVE proc;
  END IF;
  SET ParBitOpExitosa = 1, ParCadMsg = CONCAT('Anexo del artículo ', ParIntRenglon, ' eliminado');
END$$

-- Complete when every line whose subcategory requires an attachment has it captured.
CREATE PROCEDURE SolicitudAnexosCompletos(IN ParCadIdSolicitud VARCHAR(20), OUT ParBitAnexosCompletos BOOLEAN)
BEGIN
  SET ParBitAnexosCompletos = NOT EXISTS(
    SELECT 1 FROM SolicitudDetalle d JOIN Subcategorias s ON s.idSubcategoria = d.idSubcategoria
    WHERE d.idSolicitud = ParCadIdSolicitud AND s.requiereAnexo = 1 AND d.archivoCapturado IS NULL);
END$$

-- The first line whose subcategory requires an ROI justification and still lacks its ROI
-- articles (the first such line once all have them), so each call leads to the next to justify.
CREATE PROCEDURE SolicitudROIInfo(IN ParCadIdSolicitud VARCHAR(20))
BEGIN
  SELECT 1 AS aplicaROI, d.renglon, d.concepto AS conceptoGasto, d.descripcion, d.cantidad, sc.nombre
  FROM SolicitudDetalle d JOIN Subcategorias sc ON sc.idSubcategoria = d.idSubcategoria
  WHERE d.idSolicitud = ParCadIdSolicitud AND sc.requiereJustificacion = 1
  ORDER BY EXISTS(SELECT 1 FROM SolicitudItemsROI r WHERE r.idSolicitud = d.idSolicitud AND r.renglonSolicitud = d.renglon), d.renglon
  LIMIT 1;
END$$

CREATE PROCEDURE SolicitudROIItems(IN ParCadIdSolicitud VARCHAR(20), IN ParIntRenglon SMALLINT)
BEGIN
  SELECT r.renglonArticulo, r.articulo AS Articulo, IFNULL(a.Nombre, '') AS Nombre, r.precioVenta, r.volumenEstimado
  FROM SolicitudItemsROI r LEFT JOIN alm.Articulos a ON a.Articulo = r.articulo
  WHERE r.idSolicitud = ParCadIdSolicitud AND r.renglonSolicitud = ParIntRenglon ORDER BY r.renglonArticulo;
END$$

-- Replaces the ROI articles of a line (JSON rows: renglonArticulo, articulo, volumenEstimado,
-- precioVenta), at most as many as the subcategory's justification allows.
CREATE PROCEDURE SolicitudROIGuarda(IN ParCadIdSolicitud VARCHAR(20), IN ParIntRenglon SMALLINT, IN ParTblItems LONGTEXT,
  OUT ParBitOpExitosa BOOLEAN, OUT ParCadMsg VARCHAR(300))
proc: BEGIN
  DECLARE maximo SMALLINT;
  SET ParBitOpExitosa = 0;
  SELECT sc.maxArticulosJustificacion INTO maximo FROM SolicitudDetalle d JOIN Subcategorias sc ON sc.idSubcategoria = d.idSubcategoria
  WHERE d.idSolicitud = ParCadIdSolicitud AND d.renglon = ParIntRenglon;
  IF maximo IS NULL THEN
    SET ParCadMsg = 'No existe el artículo indicado de la solicitud'; LEAVE proc;
  END IF;
  IF maximo > 0 AND JSON_LENGTH(ParTblItems) > maximo THEN
    SET ParCadMsg = CONCAT('La justificación admite como máximo ', maximo, ' artículos'); LEAVE proc;
  END IF;
  DELETE FROM SolicitudItemsROI WHERE idSolicitud = ParCadIdSolicitud AND renglonSolicitud = ParIntRenglon;
  INSERT INTO SolicitudItemsROI (idSolicitud, renglonSolicitud, renglonArticulo, articulo, volumenEstimado, precioVenta)
  SELECT ParCadIdSolicitud, ParIntRenglon, j.renglonArticulo, j.articulo, j.volumenEstimado, j.precioVenta
  FROM JSON_TABLE(ParTblItems, '$[*]' COLUMNS(renglonArticulo SMALLINT PATH '$[0]', articulo VARCHAR(20) PATH '$[1]',
                                              volumenEstimado DECIMAL(18,2) PATH '$[2]', precioVenta DECIMAL(18,2) PATH '$[3]')) j;
  SET ParBitOpExitosa = 1, ParCadMsg = 'Justificación ROI guardada';
END$$

-- The search catalogues by option: 1 articles, 2 salespeople, 3 suppliers, 4 clients by RFC,
-- 5 suppliers by RFC, 6 beneficiaries.
CREATE PROCEDURE Catalogos(IN ParIntOpcion INT, IN ParCadSugerencia VARCHAR(100), IN ParCadUsuario VARCHAR(50))
BEGIN
  DECLARE patron VARCHAR(102) DEFAULT CONCAT('%', IFNULL(ParCadSugerencia, ''), '%');
  CASE ParIntOpcion
    WHEN 1 THEN SELECT Articulo, Nombre, unidadvta FROM alm.Articulos WHERE Articulo LIKE patron OR Nombre LIKE patron ORDER BY Nombre;
    WHEN 2 THEN SELECT Id_Vendedor AS IdVendedor, Nombre AS Vendedor FROM cli.Vendedores WHERE Activo = 1 AND (Nombre LIKE patron OR Id_Vendedor LIKE patron) ORDER BY Nombre;
    WHEN 3 THEN SELECT idProveedor, nombre AS Proveedor, rfc, tipoProveedor FROM Proveedores WHERE nombre LIKE patron OR rfc LIKE patron ORDER BY nombre;
    WHEN 4 THEN SELECT Id_Cliente AS id_cliente, Nombre AS nombre, Rfc AS rfc FROM cli.Clientes WHERE Nombre LIKE patron OR Rfc LIKE patron ORDER BY Nombre;
    WHEN 5 THEN SELECT idProveedor, rfc, nombre AS Proveedor FROM Proveedores WHERE nombre LIKE patron OR rfc LIKE patron ORDER BY rfc;
    WHEN 6 THEN SELECT Id_Cliente AS id_cliente, 'CLIENTE' AS cliente, Rfc AS rfc, Nombre AS nombre FROM cli.Clientes WHERE Nombre LIKE patron OR Rfc LIKE patron ORDER BY Nombre;
  END CASE;
END$$

-- The description of a key in a catalogue: article, salesperson, supplier or client name; a
-- client's RFC for option 4.
CREATE PROCEDURE CatalogoDescripcion(IN ParIntOpcion INT, IN ParCadClave VARCHAR(50), OUT ParCadDescripcion VARCHAR(300))
BEGIN
  SET ParCadDescripcion = IFNULL(CASE ParIntOpcion
    WHEN 1 THEN (SELECT Nombre FROM alm.Articulos WHERE Articulo = ParCadClave)
    WHEN 2 THEN (SELECT Nombre FROM cli.Vendedores WHERE Id_Vendedor = ParCadClave)
    WHEN 3 THEN (SELECT nombre FROM Proveedores WHERE CAST(idProveedor AS CHAR) = ParCadClave)
    WHEN 4 THEN (SELECT Rfc FROM cli.Clientes WHERE Id_Cliente = ParCadClave)
    WHEN 5 THEN (SELECT CONCAT(rfc, ' - ', nombre) FROM Proveedores WHERE CAST(idProveedor AS CHAR) = ParCadClave)
    WHEN 6 THEN (SELECT Nombre FROM cli.Clientes WHERE Id_Cliente = ParCadClave)
  END, '');
END$$

DELIMITER ;
