-- Quotations of the purchase requests: their lines and taxes, file, approval and authorisation
-- image; the tax catalogue; the purchase order a quotation becomes.
USE bdp;

CREATE TABLE Impuestos (
  cuentaCtb VARCHAR(30) PRIMARY KEY,
  concepto VARCHAR(100) NOT NULL,
  tipo CHAR(1) NOT NULL,
  valor DECIMAL(9,4) NOT NULL
);

-- The folio is unique among all the quotations.
CREATE TABLE Cotizaciones (
  folio INT AUTO_INCREMENT PRIMARY KEY,
  idSolicitud INT NOT NULL,
  idProveedor INT NOT NULL,
  tipoProveedor VARCHAR(20) NOT NULL,
  idEmpresa VARCHAR(10) NOT NULL,
  facturaEnDolares BOOLEAN NOT NULL DEFAULT 0,
  tipoCambio DECIMAL(12,4) NOT NULL DEFAULT 0,
  nombreArchivo VARCHAR(200) NULL,
  archivo LONGBLOB NULL,
  aprobada BOOLEAN NOT NULL DEFAULT 0,
  nombreAutorizacion VARCHAR(200) NULL,
  extensionAutorizacion VARCHAR(20) NULL,
  archivoAutorizacion LONGBLOB NULL,
  usuarioAutorizacion VARCHAR(50) NULL,
  usuario VARCHAR(50) NOT NULL,
  fum DATETIME NOT NULL DEFAULT NOW()
);

CREATE TABLE CotizacionDetalle (
  folio INT NOT NULL,
  renglon SMALLINT NOT NULL,
  idSubcategoria INT NULL,
  concepto VARCHAR(200) NOT NULL,
  ctaContableConcepto VARCHAR(30) NOT NULL,
  cantidad INT NOT NULL,
  descripcion VARCHAR(400) NOT NULL,
  costo DECIMAL(18,2) NOT NULL,
  aplicaImpuestos BOOLEAN NOT NULL,
  aplicaRetenciones BOOLEAN NOT NULL,
  impuestos DECIMAL(18,4) NOT NULL,
  retenciones DECIMAL(18,4) NOT NULL,
  costoNeto DECIMAL(18,4) NOT NULL,
  esBeneficiarioCliente BOOLEAN NOT NULL,
  esBeneficiarioPersonalizado BOOLEAN NOT NULL,
  rfcCliente VARCHAR(13) NULL,
  descripcionCliente VARCHAR(400) NULL,
  PRIMARY KEY (folio, renglon)
);

-- The taxes of each line, and the taxes the quotation's lines may take (renglon 0).
CREATE TABLE CotizacionDetalleImpuestos (
  folio INT NOT NULL,
  renglon SMALLINT NOT NULL,
  ctaContableImp VARCHAR(30) NOT NULL,
  tipoImp CHAR(1) NOT NULL,
  concepto VARCHAR(100) NOT NULL,
  pctjeImp DECIMAL(9,4) NOT NULL,
  PRIMARY KEY (folio, renglon, ctaContableImp)
);

CREATE TABLE OrdenesCompra (
  idOrdenCompra INT AUTO_INCREMENT PRIMARY KEY,
  folioCotizacion INT NOT NULL UNIQUE,
  idSolicitud INT NOT NULL,
  anio CHAR(4) NOT NULL,
  sucursal VARCHAR(20) NULL,
  confirmada BOOLEAN NOT NULL DEFAULT 0,
  usuario VARCHAR(50) NOT NULL,
  fechaCreacion DATETIME NOT NULL DEFAULT NOW()
);

INSERT INTO Impuestos VALUES ('2110-001', 'IVA 16%', 'A', 16), ('2110-002', 'IVA 8% REGION FRONTERIZA', 'A', 8),
  ('2160-001', 'RETENCION ISR 10%', 'R', 10), ('2160-002', 'RETENCION IVA 10.6667%', 'R', 10.6667);

DELIMITER $$

-- "-01" and the folios of the request's quotations (only folioProveedor unless it is -1).
CREATE PROCEDURE CotizacionListado(IN ParCadIdSolicitud VARCHAR(20), IN ParIntFolioProveedor INT)
BEGIN
  SELECT '-01' AS valor, '-- SELECCIONE --' AS texto
  UNION ALL
  SELECT * FROM (SELECT CAST(c.folio AS CHAR), CONCAT(c.folio, ' - ', p.nombre) FROM Cotizaciones c JOIN Proveedores p ON p.idProveedor = c.idProveedor
                 WHERE c.idSolicitud = ParCadIdSolicitud AND (ParIntFolioProveedor = -1 OR c.folio = ParIntFolioProveedor) ORDER BY c.folio) l;
END$$

-- The lines of a quotation, their taxes and the quotation's taxes.
CREATE PROCEDURE CotizacionLineas(IN ParIntFolio INT)
BEGIN
  SELECT renglon, IFNULL(CAST(idSubcategoria AS CHAR), '') AS idSubcategoria, concepto, ctaContableConcepto, cantidad, descripcion, costo,
         aplicaImpuestos, aplicaRetenciones, impuestos, retenciones, costoNeto, esBeneficiarioCliente, esBeneficiarioPersonalizado,
         IFNULL(rfcCliente, '') AS rfcCliente, IFNULL(descripcionCliente, '') AS descripcionCliente
  FROM CotizacionDetalle WHERE folio = ParIntFolio ORDER BY renglon;
  SELECT renglon, ctaContableImp, tipoImp, concepto, pctjeImp FROM CotizacionDetalleImpuestos WHERE folio = ParIntFolio AND renglon > 0;
  SELECT renglon, ctaContableImp, tipoImp, concepto, pctjeImp FROM CotizacionDetalleImpuestos WHERE folio = ParIntFolio AND renglon = 0;
END$$

CREATE PROCEDURE CotizacionConsulta(IN ParCadIdSolicitud VARCHAR(20), IN ParIntFolio INT)
BEGIN
  SELECT CAST(s.idSolicitud AS CHAR) AS idSolicitud, CAST(s.idBdp AS CHAR) AS idBdp, CAST(s.idCategoria AS CHAR) AS idCategoria, s.observaciones,
         s.idEstatus, c.idProveedor, c.tipoProveedor, p.rfc AS rfcProveedor, p.nombre AS nombreProveedor, c.facturaEnDolares, c.tipoCambio,
         IFNULL(c.nombreArchivo, '') AS motivoSeleccion
  FROM Cotizaciones c JOIN Solicitudes s ON s.idSolicitud = c.idSolicitud JOIN Proveedores p ON p.idProveedor = c.idProveedor
  WHERE c.folio = ParIntFolio AND c.idSolicitud = ParCadIdSolicitud;
  CALL CotizacionLineas(ParIntFolio);
END$$

-- A quotation of a request in quotation, with the request's lines and no amounts yet.
CREATE PROCEDURE CotizacionInserta(IN ParCadIdSolicitud VARCHAR(20), IN ParCadUsuario VARCHAR(50), IN ParCadIdProveedor VARCHAR(20),
  IN ParCadTipoProveedor VARCHAR(20), IN ParCadIdEmpresa VARCHAR(10), OUT ParIntFolio INT, OUT ParBitOpExitosa BOOLEAN, OUT ParCadMsg VARCHAR(300))
proc: BEGIN
  SET ParBitOpExitosa = 0, ParIntFolio = 0;
  IF NOT EXISTS(SELECT 1 FROM Solicitudes WHERE idSolicitud = ParCadIdSolicitud AND idEstatus = 3) THEN
    SET ParCadMsg = 'Solo es posible crear cotizaciones para solicitudes en cotización'; LEAVE proc;
  END IF;
  IF NOT EXISTS(SELECT 1 FROM Proveedores WHERE CAST(idProveedor AS CHAR) = ParCadIdProveedor) THEN
    SET ParCadMsg = 'El proveedor indicado no existe'; LEAVE proc;
  END IF;
  INSERT INTO Cotizaciones (idSolicitud, idProveedor, tipoProveedor, idEmpresa, usuario)
  VALUES (ParCadIdSolicitud, ParCadIdProveedor, ParCadTipoProveedor, ParCadIdEmpresa, ParCadUsuario);
  SET ParIntFolio = LAST_INSERT_ID();
  INSERT INTO CotizacionDetalle (folio, renglon, idSubcategoria, concepto, ctaContableConcepto, cantidad, descripcion, costo, aplicaImpuestos,
                                 aplicaRetenciones, impuestos, retenciones, costoNeto, esBeneficiarioCliente, esBeneficiarioPersonalizado, rfcCliente,
                                 descripcionCliente)
  SELECT ParIntFolio, renglon, idSubcategoria, concepto, ctaContableConcepto, cantidad, descripcion, 0, 0, 0, 0, 0, 0, esBeneficiarioCliente,
         esBeneficiarioPersonalizado, rfcCliente, descripcionCliente
  FROM SolicitudDetalle WHERE idSolicitud = ParCadIdSolicitud;
  SET ParBitOpExitosa = 1, ParCadMsg = CONCAT('Cotización ', ParIntFolio, ' creada');
END$$

-- Replaces the quotation's lines and taxes. A request past "En cotización" goes back to it and
-- loses its purchase order.
CREATE PROCEDURE CotizacionGuarda(IN ParCadIdSolicitud VARCHAR(20), IN ParIntFolio INT, IN ParCadUsuario VARCHAR(50), IN ParBitFacturaEnDolares BOOLEAN,
  IN ParNumTipoCambio DECIMAL(12,4), IN ParTblDetalle LONGTEXT, IN ParTblImpuestosDetalle LONGTEXT, IN ParTblImpuestos LONGTEXT,
  OUT ParBitOpExitosa BOOLEAN, OUT ParCadMsg VARCHAR(300))
proc: BEGIN
  DECLARE estatus INT;
  SET ParBitOpExitosa = 0;
  SELECT s.idEstatus INTO estatus FROM Cotizaciones c JOIN Solicitudes s ON s.idSolicitud = c.idSolicitud
  WHERE c.folio = ParIntFolio AND c.idSolicitud = ParCadIdSolicitud;
  IF estatus IS NULL THEN
    SET ParCadMsg = CONCAT('No existe la cotización ', ParIntFolio, ' de la solicitud ', ParCadIdSolicitud); LEAVE proc;
  END IF;
  IF estatus NOT IN (3, 5, 10, 13, 14, 15) THEN
    SET ParCadMsg = 'La solicitud ya no se encuentra en cotización'; LEAVE proc;
  END IF;
  UPDATE Cotizaciones SET facturaEnDolares = ParBitFacturaEnDolares, tipoCambio = ParNumTipoCambio, usuario = ParCadUsuario, fum = NOW()
  WHERE folio = ParIntFolio;
  DELETE FROM CotizacionDetalle WHERE folio = ParIntFolio;
  INSERT INTO CotizacionDetalle (folio, renglon, idSubcategoria, concepto, ctaContableConcepto, cantidad, descripcion, costo, aplicaImpuestos,
                                 aplicaRetenciones, impuestos, retenciones, costoNeto, esBeneficiarioCliente, esBeneficiarioPersonalizado, rfcCliente,
                                 descripcionCliente)
  SELECT ParIntFolio, renglon, NULLIF(NULLIF(idSubcategoria, ''), '-01'), IFNULL(concepto, ''), IFNULL(ctaContableConcepto, ''), cantidad,
         descripcion, costo, aplicaImpuestos, aplicaRetenciones, impuestos, retenciones, costoNeto, esBeneficiarioCliente,
         esBeneficiarioPersonalizado, rfcCliente, descripcionCliente
  FROM JSON_TABLE(ParTblDetalle, '$[*]' COLUMNS(
    renglon SMALLINT PATH '$[0]', idSubcategoria VARCHAR(20) PATH '$[1]', concepto VARCHAR(200) PATH '$[2]', ctaContableConcepto VARCHAR(30) PATH '$[3]',
    cantidad INT PATH '$[4]', descripcion VARCHAR(400) PATH '$[5]', costo DECIMAL(18,2) PATH '$[6]', aplicaImpuestos BOOLEAN PATH '$[7]',
    aplicaRetenciones BOOLEAN PATH '$[8]', impuestos DECIMAL(18,4) PATH '$[9]', retenciones DECIMAL(18,4) PATH '$[10]', costoNeto DECIMAL(18,4) PATH '$[11]',
    esBeneficiarioCliente BOOLEAN PATH '$[12]', esBeneficiarioPersonalizado BOOLEAN PATH '$[13]', rfcCliente VARCHAR(13) PATH '$[14]',
    descripcionCliente VARCHAR(400) PATH '$[15]')) j;
  DELETE FROM CotizacionDetalleImpuestos WHERE folio = ParIntFolio;
  INSERT INTO CotizacionDetalleImpuestos (folio, renglon, ctaContableImp, tipoImp, concepto, pctjeImp)
  SELECT ParIntFolio, renglon, ctaContableImp, tipoImp, IFNULL(concepto, ''), pctjeImp
  FROM JSON_TABLE(JSON_MERGE_PRESERVE(ParTblImpuestosDetalle, ParTblImpuestos), '$[*]' COLUMNS(
    renglon SMALLINT PATH '$[0]', ctaContableImp VARCHAR(30) PATH '$[1]', tipoImp CHAR(1) PATH '$[2]', concepto VARCHAR(100) PATH '$[3]',
    pctjeImp DECIMAL(9,4) PATH '$[4]')) j;
  SET ParBitOpExitosa = 1, ParCadMsg = CONCAT('Cotización ', ParIntFolio, ' guardada');
  IF estatus <> 3 THEN
    INSERT INTO SolicitudHistorialEstatus (idSolicitud, idEstatusAnterior, idEstatusNuevo, requiereAutorizacion, usuario)
    VALUES (ParCadIdSolicitud, estatus, 3, 0, ParCadUsuario);
    UPDATE Solicitudes SET idEstatus = 3, fum = NOW() WHERE idSolicitud = ParCadIdSolicitud;
    DELETE FROM OrdenesCompra WHERE idSolicitud = ParCadIdSolicitud;
    SET ParCadMsg = CONCAT(ParCadMsg, '. La solicitud regresó a "En cotización" y su orden de compra fue eliminada');
  END IF;
END$$

-- Columns cuentaCtb, concepto, tipo and valor: every tax, or the one of the account.
CREATE PROCEDURE ImpuestosCatalogo(IN ParCadCuentaCtb VARCHAR(30))
BEGIN
  SELECT cuentaCtb, concepto, tipo, valor FROM Impuestos WHERE ParCadCuentaCtb IS NULL OR cuentaCtb = ParCadCuentaCtb ORDER BY tipo, cuentaCtb;
END$$

CREATE PROCEDURE ProveedoresCatalogo(IN ParCadSugerencia VARCHAR(100))
BEGIN
  SELECT idProveedor, tipoProveedor, nombre AS proveedor, rfc AS rfcProveedor FROM Proveedores
  WHERE nombre LIKE CONCAT('%', ParCadSugerencia, '%') OR rfc LIKE CONCAT('%', ParCadSugerencia, '%') ORDER BY nombre;
END$$

CREATE PROCEDURE ProveedorDetalle(IN ParCadUsuario VARCHAR(50), IN ParIntIdProveedor INT)
BEGIN
  SELECT rfc, nombre, tipoProveedor AS tipo FROM Proveedores WHERE idProveedor = ParIntIdProveedor;
END$$

CREATE PROCEDURE CotizacionArchivoGuarda(IN ParCadIdSolicitud VARCHAR(20), IN ParIntFolio INT, IN ParCadNombreArchivo VARCHAR(300),
  IN ParBinArchivo LONGBLOB, OUT ParBitOpExitosa BOOLEAN, OUT ParCadMsg VARCHAR(300))
proc: BEGIN
  SET ParBitOpExitosa = 0;
  IF NOT EXISTS(SELECT 1 FROM Cotizaciones WHERE folio = ParIntFolio AND idSolicitud = ParCadIdSolicitud) THEN
    SET ParCadMsg = CONCAT('No existe la cotización ', ParIntFolio, ' de la solicitud ', ParCadIdSolicitud); LEAVE proc;
  END IF;
  IF CHAR_LENGTH(ParCadNombreArchivo) > 200 THEN
    SET ParCadMsg = 'El nombre del archivo no debe exceder de 200 caracteres'; LEAVE proc;
  END IF;
  UPDATE Cotizaciones SET nombreArchivo = ParCadNombreArchivo, archivo = ParBinArchivo, fum = NOW() WHERE folio = ParIntFolio;
  SET ParBitOpExitosa = 1, ParCadMsg = CONCAT('Archivo ', ParCadNombreArchivo, ' guardado para la cotización ', ParIntFolio);
END$$

-- The quotation's file: motivoSeleccion its name, respuesta its bytes; no row without a file.
CREATE PROCEDURE CotizacionArchivoConsulta(IN ParCadIdSolicitud VARCHAR(20), IN ParIntFolio INT)
BEGIN
  SELECT nombreArchivo AS motivoSeleccion, archivo AS respuesta FROM Cotizaciones
  WHERE folio = ParIntFolio AND idSolicitud = ParCadIdSolicitud AND archivo IS NOT NULL;
END$$

-- Option 1: the purchase order of an approved quotation whose request was accepted or authorised.
CREATE PROCEDURE CotizacionConvierteEnOrdenCompra(IN ParCadFolio VARCHAR(20), IN ParCadUsuario VARCHAR(50), IN ParCadAnio VARCHAR(4),
  IN ParIntOpcion INT, OUT ParBitOpExitosa BOOLEAN, OUT ParCadMsg VARCHAR(300))
proc: BEGIN
  DECLARE solicitud INT;
  DECLARE estatus INT;
  DECLARE aprobada BOOLEAN;
  SET ParBitOpExitosa = 0;
  IF ParIntOpcion <> 1 THEN
    SET ParCadMsg = 'Opción no válida'; LEAVE proc;
  END IF;
  SELECT c.idSolicitud, s.idEstatus, c.aprobada INTO solicitud, estatus, aprobada
  FROM Cotizaciones c JOIN Solicitudes s ON s.idSolicitud = c.idSolicitud WHERE CAST(c.folio AS CHAR) = ParCadFolio;
  IF solicitud IS NULL THEN
    SET ParCadMsg = CONCAT('No existe la cotización ', ParCadFolio); LEAVE proc;
  END IF;
  IF NOT aprobada THEN
    SET ParCadMsg = CONCAT('La cotización ', ParCadFolio, ' no ha sido aprobada'); LEAVE proc;
  END IF;
  IF estatus NOT IN (10, 14) THEN
    SET ParCadMsg = CONCAT('La solicitud ', solicitud, ' no ha sido aceptada por Ixrario ni autorizada'); LEAVE proc;
  END IF;
  INSERT INTO OrdenesCompra (folioCotizacion, idSolicitud, anio, usuario) VALUES (ParCadFolio, solicitud, ParCadAnio, ParCadUsuario);
  INSERT INTO SolicitudHistorialEstatus (idSolicitud, idEstatusAnterior, idEstatusNuevo, requiereAutorizacion, usuario)
  VALUES (solicitud, estatus, 15, 0, ParCadUsuario);
  UPDATE Solicitudes SET idEstatus = 15, fum = NOW() WHERE idSolicitud = solicitud;
  SET ParBitOpExitosa = 1, ParCadMsg = CONCAT('Orden de compra ', LAST_INSERT_ID(), ' generada para la solicitud ', solicitud);
END$$

-- Tables: 0 regions, 1 zones of the region, 2 categories, 3 subcategories of the category.
CREATE PROCEDURE CotizacionFiltros(IN ParCadUsuario VARCHAR(50), IN ParCadIdRegion VARCHAR(10), IN ParCadIdCategoria VARCHAR(20))
BEGIN
  SELECT '-01' AS valor, '-- TODAS --' AS texto UNION ALL SELECT * FROM (SELECT Id_Region, Nombre FROM cli.Regiones ORDER BY Nombre) r;
  SELECT '-01' AS valor, '-- TODAS --' AS texto
  UNION ALL SELECT * FROM (SELECT Id_Zona, Nombre FROM cli.Zonas WHERE Id_Region = ParCadIdRegion ORDER BY Nombre) z;
  SELECT '-01' AS valor, '-- TODAS --' AS texto
  UNION ALL SELECT * FROM (SELECT CAST(c.idCategoria AS CHAR), CONCAT(b.anio, ' - ', c.nombre) FROM Categorias c JOIN Bdp b ON b.idBdp = c.idBdp
                           ORDER BY b.anio DESC, c.nombre) c;
  SELECT '-01' AS valor, '-- TODAS --' AS texto
  UNION ALL SELECT * FROM (SELECT CAST(idSubcategoria AS CHAR), nombre FROM Subcategorias WHERE idCategoria = ParCadIdCategoria ORDER BY nombre) s;
END$$

-- The quotations, filtered by the request's region, zone, category, subcategory, beneficiaries of
-- its lines (the RFC narrows the client ones), supplier (0: any) and salesperson ('': any).
CREATE PROCEDURE CotizacionIndice(IN ParCadUsuario VARCHAR(50), IN ParCadIdRegion VARCHAR(10), IN ParCadIdZona VARCHAR(10),
  IN ParCadIdCategoria VARCHAR(20), IN ParCadIdSubcategoria VARCHAR(20), IN ParBitBeneficiarioCliente BOOLEAN, IN ParBitBeneficiarioOtro BOOLEAN,
  IN ParCadRfcCliente VARCHAR(13), IN ParIntIdProveedor INT, IN ParCadIdVendedor VARCHAR(10))
BEGIN
  SELECT CAST(s.idBdp AS CHAR) AS idBdp, CAST(s.idSolicitud AS CHAR) AS idSolicitud, s.usuario, s.observaciones AS descripcion,
         IFNULL(v.Nombre, '') AS vendedor, c.folio AS folioCotizacion, s.idEstatus, e.descripcion AS estatus, IFNULL(z.Nombre, '') AS zona,
         IFNULL(r.Nombre, '') AS region, p.nombre AS proveedor
  FROM Cotizaciones c JOIN Solicitudes s ON s.idSolicitud = c.idSolicitud JOIN EstatusSolicitud e ON e.idEstatus = s.idEstatus
  JOIN Proveedores p ON p.idProveedor = c.idProveedor LEFT JOIN cli.Vendedores v ON v.Id_Vendedor = s.idVendedor
  LEFT JOIN cli.Sucursales su ON su.Id_Sucursal = v.Id_Sucursal LEFT JOIN cli.Zonas z ON z.Id_Zona = su.Id_Zona
  LEFT JOIN cli.Regiones r ON r.Id_Region = z.Id_Region
  WHERE (ParCadIdRegion = '-01' OR r.Id_Region = ParCadIdRegion) AND (ParCadIdZona = '-01' OR z.Id_Zona = ParCadIdZona)
    AND (ParCadIdCategoria = '-01' OR s.idCategoria = ParCadIdCategoria)
    AND (ParIntIdProveedor = 0 OR c.idProveedor = ParIntIdProveedor) AND (IFNULL(ParCadIdVendedor, '') = '' OR s.idVendedor = ParCadIdVendedor)
    AND EXISTS(SELECT 1 FROM SolicitudDetalle d WHERE d.idSolicitud = s.idSolicitud
               AND (ParCadIdSubcategoria = '-01' OR d.idSubcategoria = ParCadIdSubcategoria)
               AND ((ParBitBeneficiarioCliente AND d.esBeneficiarioCliente AND (IFNULL(ParCadRfcCliente, '') = '' OR d.rfcCliente = ParCadRfcCliente))
                    OR (ParBitBeneficiarioOtro AND d.esBeneficiarioPersonalizado)))
  ORDER BY c.folio DESC;
END$$

-- The approved quotation of a request in quotation; its other quotations stop being approved.
CREATE PROCEDURE CotizacionAprueba(IN ParCadUsuario VARCHAR(50), IN ParCadIdBdp VARCHAR(20), IN ParCadIdSolicitud VARCHAR(20), IN ParCadAnio VARCHAR(4),
  IN ParIntFolio INT, OUT ParBitOpExitosa BOOLEAN, OUT ParCadMsg VARCHAR(300))
proc: BEGIN
  DECLARE estatus INT;
  SET ParBitOpExitosa = 0;
  SELECT s.idEstatus INTO estatus FROM Cotizaciones c JOIN Solicitudes s ON s.idSolicitud = c.idSolicitud
  WHERE c.folio = ParIntFolio AND c.idSolicitud = ParCadIdSolicitud AND s.idBdp = ParCadIdBdp;
  IF estatus IS NULL THEN
    SET ParCadMsg = CONCAT('No existe la cotización ', ParIntFolio, ' de la solicitud ', ParCadIdSolicitud); LEAVE proc;
  END IF;
  IF estatus <> 3 THEN
    SET ParCadMsg = 'Solo es posible aprobar cotizaciones de solicitudes en cotización'; LEAVE proc;
  END IF;
  UPDATE Cotizaciones SET aprobada = (folio = ParIntFolio) WHERE idSolicitud = ParCadIdSolicitud;
  SET ParBitOpExitosa = 1, ParCadMsg = CONCAT('Cotización ', ParIntFolio, ' aprobada para la solicitud ', ParCadIdSolicitud);
END$$

CREATE PROCEDURE CotizacionAprobada(IN ParCadIdSolicitud VARCHAR(20), IN ParIntFolio INT, OUT ParBitResultado BOOLEAN)
BEGIN
  SET ParBitResultado = EXISTS(SELECT 1 FROM Cotizaciones WHERE folio = ParIntFolio AND idSolicitud = ParCadIdSolicitud AND aprobada = 1);
END$$

-- Table 0: the lines whose subcategory requires a justification, their net cost, the income
-- estimated from their ROI articles and the ROI (%); table 1: those articles.
CREATE PROCEDURE CotizacionDatosROI(IN ParCadIdSolicitud VARCHAR(20), IN ParIntFolio INT)
BEGIN
  SELECT cd.renglon, cd.descripcion, cd.costoNeto, IFNULL(SUM(i.volumenEstimado * i.precioVenta), 0) AS ingresoEstimado,
         IF(cd.costoNeto = 0, NULL, ROUND((IFNULL(SUM(i.volumenEstimado * i.precioVenta), 0) - cd.costoNeto) / cd.costoNeto * 100, 2)) AS roi
  FROM CotizacionDetalle cd JOIN Cotizaciones c ON c.folio = cd.folio JOIN Subcategorias sc ON sc.idSubcategoria = cd.idSubcategoria
  LEFT JOIN SolicitudItemsROI i ON i.idSolicitud = c.idSolicitud AND i.renglonSolicitud = cd.renglon
  WHERE cd.folio = ParIntFolio AND c.idSolicitud = ParCadIdSolicitud AND sc.requiereJustificacion = 1
  GROUP BY cd.renglon, cd.descripcion, cd.costoNeto ORDER BY cd.renglon;
  SELECT i.renglonSolicitud AS renglon, i.articulo, a.Nombre AS nombre, i.volumenEstimado, i.precioVenta, i.volumenEstimado * i.precioVenta AS ingreso
  FROM SolicitudItemsROI i JOIN alm.Articulos a ON a.Articulo = i.articulo
  WHERE i.idSolicitud = ParCadIdSolicitud AND EXISTS(SELECT 1 FROM CotizacionDetalle cd WHERE cd.folio = ParIntFolio AND cd.renglon = i.renglonSolicitud)
  ORDER BY i.renglonSolicitud, i.renglonArticulo;
END$$

CREATE PROCEDURE CotizacionAutorizacionConsulta(IN ParCadIdSolicitud VARCHAR(20), IN ParIntFolio INT)
BEGIN
  SELECT nombreAutorizacion AS nombreArchivo, extensionAutorizacion AS extension, archivoAutorizacion AS archivo FROM Cotizaciones
  WHERE folio = ParIntFolio AND idSolicitud = ParCadIdSolicitud AND archivoAutorizacion IS NOT NULL;
END$$

CREATE PROCEDURE CotizacionAutorizacionGuarda(IN ParCadIdSolicitud VARCHAR(20), IN ParIntFolio INT, IN ParCadNombreArchivo VARCHAR(200),
  IN ParCadExtension VARCHAR(20), IN ParBinArchivo LONGBLOB, IN ParCadUsuario VARCHAR(50), OUT ParBitOpExitosa BOOLEAN, OUT ParCadMsg VARCHAR(300))
proc: BEGIN
  SET ParBitOpExitosa = 0;
  IF NOT EXISTS(SELECT 1 FROM Cotizaciones WHERE folio = ParIntFolio AND idSolicitud = ParCadIdSolicitud) THEN
    SET ParCadMsg = CONCAT('No existe la cotización ', ParIntFolio, ' de la solicitud ', ParCadIdSolicitud); LEAVE proc;
  END IF;
  UPDATE Cotizaciones SET nombreAutorizacion = ParCadNombreArchivo, extensionAutorizacion = ParCadExtension, archivoAutorizacion = ParBinArchivo,
         usuarioAutorizacion = ParCadUsuario WHERE folio = ParIntFolio;
  SET ParBitOpExitosa = 1, ParCadMsg = CONCAT('Autorización guardada para la cotización ', ParIntFolio);
END$$

CREATE PROCEDURE CotizacionAutorizacionElimina(IN ParCadIdSolicitud VARCHAR(20), IN ParIntFolio INT, OUT ParBitOpExitosa BOOLEAN, OUT ParCadMsg VARCHAR(300))
proc: BEGIN
  SET ParBitOpExitosa = 0;
  IF NOT EXISTS(SELECT 1 FROM Cotizaciones WHERE folio = ParIntFolio AND idSolicitud = ParCadIdSolicitud AND archivoAutorizacion IS NOT NULL) THEN
    SET ParCadMsg = 'La cotización no tiene imagen de autorización'; LEAVE proc;
  END IF;
  UPDATE Cotizaciones SET nombreAutorizacion = NULL, extensionAutorizacion = NULL, archivoAutorizacion = NULL, usuarioAutorizacion = NULL
  WHERE folio = ParIntFolio;
  SET ParBitOpExitosa = 1, ParCadMsg = CONCAT('Autorización de la cotización ', ParIntFolio, ' eliminada');
END$$

CREATE PROCEDURE CotizacionAutorizacionCapturada(IN ParCadIdSolicitud VARCHAR(20), IN ParIntFolio INT, OUT ParBitResultado BOOLEAN)
BEGIN
  SET ParBitResultado = EXISTS(SELECT 1 FROM Cotizaciones WHERE folio = ParIntFolio AND idSolicitud = ParCadIdSolicitud AND archivoAutorizacion IS NOT NULL);
END$$

DELIMITER ;
