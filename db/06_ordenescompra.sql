-- Purchase orders: their branch or split of the cost among branches, confirmation and purchase
-- evidence (invoice and photographs of the articles).
USE bdp;

CREATE TABLE OrdenCompraSucursales (
  idOrdenCompra INT NOT NULL,
  idSucursal VARCHAR(10) NOT NULL,
  idRegion VARCHAR(10) NOT NULL,
  porcentajeGastos DECIMAL(7,4) NOT NULL,
  PRIMARY KEY (idOrdenCompra, idSucursal)
);

-- Type 0: the invoice; type n: a photograph of article (line) n of the order.
CREATE TABLE EvidenciasCompra (
  folio SMALLINT AUTO_INCREMENT PRIMARY KEY,
  idOrdenCompra INT NOT NULL,
  tipoEvidencia SMALLINT NOT NULL,
  nombreNormalizado VARCHAR(100) NOT NULL,
  nombreArchivo VARCHAR(200) NOT NULL,
  archivo LONGBLOB NOT NULL,
  anio CHAR(4) NOT NULL,
  noFactura VARCHAR(50) NULL,
  fechaFactura DATE NULL,
  usuario VARCHAR(50) NOT NULL,
  fum DATETIME NOT NULL DEFAULT NOW()
);

-- Lines, cost before taxes, total (with taxes, less retentions) and the part the BDP reimburses:
-- the subcategory's own percentage or else its category's.
CREATE VIEW OrdenesCompraMontos AS
SELECT o.idOrdenCompra, COUNT(d.renglon) AS renglones, IFNULL(SUM(d.costo), 0) AS costo, IFNULL(SUM(d.costoNeto), 0) AS costoTotal,
       IFNULL(SUM(d.impuestos), 0) AS impuestos, IFNULL(SUM(d.retenciones), 0) AS retenciones,
       IFNULL(SUM(d.costo * IF(sc.aplicaPctjePropio, sc.pctjePersonalizado, c.pctjeDescuento) / 100), 0) AS montoBdp
FROM OrdenesCompra o JOIN Solicitudes s ON s.idSolicitud = o.idSolicitud JOIN Categorias c ON c.idCategoria = s.idCategoria
LEFT JOIN CotizacionDetalle d ON d.folio = o.folioCotizacion LEFT JOIN Subcategorias sc ON sc.idSubcategoria = d.idSubcategoria
GROUP BY o.idOrdenCompra;

DELIMITER $$

-- Tables: 0 categories, 1 regions, 2 zones of the region, 3 branches, 4 suppliers, 5 salespeople of
-- the region and zone.
CREATE PROCEDURE OrdenesCompraFiltros(IN ParCadIdRegion VARCHAR(10), IN ParCadIdZona VARCHAR(10), IN ParCadUsuario VARCHAR(50))
BEGIN
  SELECT '-01' AS valor, '-- TODAS --' AS texto
  UNION ALL SELECT * FROM (SELECT CAST(c.idCategoria AS CHAR), CONCAT(b.anio, ' - ', c.nombre) FROM Categorias c JOIN Bdp b ON b.idBdp = c.idBdp
                           ORDER BY b.anio DESC, c.nombre) c;
  SELECT '-01' AS valor, '-- TODAS --' AS texto UNION ALL SELECT * FROM (SELECT Id_Region, Nombre FROM cli.Regiones ORDER BY Nombre) r;
  SELECT '-01' AS valor, '-- TODAS --' AS texto
  UNION ALL SELECT * FROM (SELECT Id_Zona, Nombre FROM cli.Zonas WHERE Id_Region = ParCadIdRegion ORDER BY Nombre) z;
  SELECT '-01' AS valor, '-- TODAS --' AS texto UNION ALL SELECT 'PRORRATEO', 'PRORRATEO'
  UNION ALL SELECT * FROM (SELECT Id_Sucursal, Nombre FROM cli.Sucursales ORDER BY Nombre) s;
  SELECT '-01' AS valor, '-- TODOS --' AS texto
  UNION ALL SELECT * FROM (SELECT CAST(idProveedor AS CHAR), nombre FROM Proveedores ORDER BY nombre) p;
  SELECT '-01' AS valor, '-- TODOS --' AS texto
  UNION ALL SELECT * FROM (SELECT v.Id_Vendedor, v.Nombre FROM cli.Vendedores v JOIN cli.Sucursales s ON s.Id_Sucursal = v.Id_Sucursal
                           JOIN cli.Zonas z ON z.Id_Zona = s.Id_Zona
                           WHERE (ParCadIdRegion = '-01' OR z.Id_Region = ParCadIdRegion) AND (ParCadIdZona = '-01' OR z.Id_Zona = ParCadIdZona)
                           ORDER BY v.Nombre) v;
END$$

-- The orders created in the date range, filtered like the quotation index ("-01", -1 or '': any);
-- the client is matched by the RFC or name of a line's beneficiary.
CREATE PROCEDURE OrdenesCompraIndice(IN ParCadSucursal VARCHAR(10), IN ParCadIdCategoria VARCHAR(20), IN ParCadIdRegion VARCHAR(10),
  IN ParCadIdZona VARCHAR(10), IN ParDatFechaInicio DATETIME, IN ParDatFechaFin DATETIME, IN ParCadUsuario VARCHAR(50), IN ParIntIdProveedor INT,
  IN ParCadIdVendedor VARCHAR(10), IN ParBitBeneficiarioCliente BOOLEAN, IN ParBitBeneficiarioOtro BOOLEAN, IN ParCadNombreCliente VARCHAR(400))
BEGIN
  SELECT CAST(s.idBdp AS CHAR) AS idBdp, CAST(o.idOrdenCompra AS CHAR) AS idOrdenCompra, s.observaciones, CAST(s.idCategoria AS CHAR) AS categoria,
         c.nombre AS nombreCategoria, s.usuario AS solicita, IFNULL(o.sucursal, '') AS sucursal, m.renglones, m.costoTotal, m.montoBdp
  FROM OrdenesCompra o JOIN OrdenesCompraMontos m ON m.idOrdenCompra = o.idOrdenCompra JOIN Solicitudes s ON s.idSolicitud = o.idSolicitud
  JOIN Categorias c ON c.idCategoria = s.idCategoria JOIN Cotizaciones q ON q.folio = o.folioCotizacion
  LEFT JOIN cli.Vendedores v ON v.Id_Vendedor = s.idVendedor LEFT JOIN cli.Sucursales su ON su.Id_Sucursal = v.Id_Sucursal
  LEFT JOIN cli.Zonas z ON z.Id_Zona = su.Id_Zona
  WHERE o.fechaCreacion BETWEEN ParDatFechaInicio AND ParDatFechaFin
    AND (ParCadSucursal = '-01' OR o.sucursal = ParCadSucursal) AND (ParCadIdCategoria = '-01' OR s.idCategoria = ParCadIdCategoria)
    AND (ParCadIdRegion = '-01' OR z.Id_Region = ParCadIdRegion) AND (ParCadIdZona = '-01' OR z.Id_Zona = ParCadIdZona)
    AND (ParIntIdProveedor < 0 OR q.idProveedor = ParIntIdProveedor) AND (ParCadIdVendedor = '-01' OR s.idVendedor = ParCadIdVendedor)
    AND EXISTS(SELECT 1 FROM CotizacionDetalle d WHERE d.folio = o.folioCotizacion
               AND ((ParBitBeneficiarioCliente AND d.esBeneficiarioCliente
                     AND (IFNULL(ParCadNombreCliente, '') = '' OR d.rfcCliente = ParCadNombreCliente OR d.descripcionCliente = ParCadNombreCliente))
                    OR (ParBitBeneficiarioOtro AND d.esBeneficiarioPersonalizado)))
  ORDER BY o.idOrdenCompra DESC;
END$$

-- Tables: 0 the order's header, 1 its lines, 2 their taxes, 3 the quotation's taxes.
CREATE PROCEDURE OrdenCompraConsulta(IN ParCadIdOrdenCompra VARCHAR(20))
BEGIN
  DECLARE vFolio INT;
  SELECT folioCotizacion INTO vFolio FROM OrdenesCompra WHERE CAST(idOrdenCompra AS CHAR) = ParCadIdOrdenCompra;
  SELECT CAST(o.idOrdenCompra AS CHAR) AS idOrdenCompra, CAST(s.idBdp AS CHAR) AS idBdp, CAST(s.idCategoria AS CHAR) AS idCategoria,
         s.observaciones, s.idEstatus, IFNULL(o.sucursal, '-01') AS sucursal, q.idProveedor, q.tipoProveedor, p.rfc AS rfcProveedor,
         p.nombre AS nombreProveedor, q.facturaEnDolares, q.tipoCambio,
         IFNULL((SELECT t.tipoCambio FROM TiposCambio t WHERE t.idBdp = s.idBdp AND DATE(o.fechaCreacion) BETWEEN t.fechaInicio AND t.fechaFin
                 ORDER BY t.fechaInicio DESC LIMIT 1), 0) AS tipoCambioIxrario,
         m.montoBdp, m.impuestos, m.retenciones
  FROM OrdenesCompra o JOIN OrdenesCompraMontos m ON m.idOrdenCompra = o.idOrdenCompra JOIN Solicitudes s ON s.idSolicitud = o.idSolicitud
  JOIN Cotizaciones q ON q.folio = o.folioCotizacion JOIN Proveedores p ON p.idProveedor = q.idProveedor
  WHERE o.idOrdenCompra = ParCadIdOrdenCompra;
  CALL CotizacionLineas(vFolio);
END$$

-- "-01", the branches and PRORRATEO (the cost split among branches).
CREATE PROCEDURE SucursalesParaGasto()
BEGIN
  SELECT '-01' AS valor, '-- SELECCIONE --' AS texto UNION ALL SELECT 'PRORRATEO', 'PRORRATEO'
  UNION ALL SELECT * FROM (SELECT Id_Sucursal, Nombre FROM cli.Sucursales ORDER BY Nombre) s;
END$$

CREATE PROCEDURE OrdenCompraModifica(IN ParCadIdOrdenCompra VARCHAR(20), IN ParCadSucursal VARCHAR(10), OUT ParBitOpExitosa BOOLEAN,
  OUT ParCadMsg VARCHAR(300))
proc: BEGIN
  DECLARE vConfirmada BOOLEAN;
  SET ParBitOpExitosa = 0;
  SELECT o.confirmada INTO vConfirmada FROM OrdenesCompra o WHERE CAST(o.idOrdenCompra AS CHAR) = ParCadIdOrdenCompra;
  IF vConfirmada IS NULL THEN
    SET ParCadMsg = CONCAT('No existe la orden de compra ', ParCadIdOrdenCompra); LEAVE proc;
  END IF;
  IF vConfirmada THEN
    SET ParCadMsg = CONCAT('La orden de compra ', ParCadIdOrdenCompra, ' ya fue confirmada; no es posible modificarla'); LEAVE proc;
  END IF;
  IF ParCadSucursal <> 'PRORRATEO' AND NOT EXISTS(SELECT 1 FROM cli.Sucursales WHERE Id_Sucursal = ParCadSucursal) THEN
    SET ParCadMsg = 'Es necesario que seleccione la sucursal del gasto'; LEAVE proc;
  END IF;
  UPDATE OrdenesCompra SET sucursal = ParCadSucursal WHERE idOrdenCompra = ParCadIdOrdenCompra;
  IF ParCadSucursal <> 'PRORRATEO' THEN
    DELETE FROM OrdenCompraSucursales WHERE idOrdenCompra = ParCadIdOrdenCompra;
  END IF;
  SET ParBitOpExitosa = 1, ParCadMsg = CONCAT('Orden de compra ', ParCadIdOrdenCompra, ' actualizada');
END$$

-- A confirmed order can no longer be changed; it needs its branch, or its split for PRORRATEO.
CREATE PROCEDURE OrdenCompraConfirma(IN ParCadIdOrdenCompra VARCHAR(20), OUT ParBitOpExitosa BOOLEAN, OUT ParCadMsg VARCHAR(300))
proc: BEGIN
  DECLARE vConfirmada BOOLEAN;
  DECLARE vSucursal VARCHAR(10);
  SET ParBitOpExitosa = 0;
  SELECT o.confirmada, o.sucursal INTO vConfirmada, vSucursal FROM OrdenesCompra o WHERE CAST(o.idOrdenCompra AS CHAR) = ParCadIdOrdenCompra;
  IF vConfirmada IS NULL THEN
    SET ParCadMsg = CONCAT('No existe la orden de compra ', ParCadIdOrdenCompra); LEAVE proc;
  END IF;
  IF vConfirmada THEN
    SET ParCadMsg = CONCAT('La orden de compra ', ParCadIdOrdenCompra, ' ya fue confirmada'); LEAVE proc;
  END IF;
  IF vSucursal IS NULL OR (vSucursal = 'PRORRATEO' AND NOT EXISTS(SELECT 1 FROM OrdenCompraSucursales WHERE idOrdenCompra = ParCadIdOrdenCompra)) THEN
    SET ParCadMsg = 'Es necesario asignar la sucursal del gasto (o su prorrateo) antes de confirmar'; LEAVE proc;
  END IF;
  UPDATE OrdenesCompra SET confirmada = 1 WHERE idOrdenCompra = ParCadIdOrdenCompra;
  SET ParBitOpExitosa = 1, ParCadMsg = CONCAT('Orden de compra ', ParCadIdOrdenCompra, ' confirmada');
END$$

-- Every branch, active when it takes part in the order's split, with its share of the total cost
-- (through a table, so that "activa" reaches the program as a bit).
CREATE PROCEDURE OrdenCompraSucursalesGasto(IN ParCadIdOrdenCompra VARCHAR(20))
BEGIN
  CREATE OR REPLACE TEMPORARY TABLE SucursalesGasto (Id_Region VARCHAR(10), Region VARCHAR(100), Id_Sucursal VARCHAR(10), activa BOOLEAN,
    porcentajeGastos DECIMAL(7,4), totalGastos DECIMAL(18,4), gastosCompletos DECIMAL(18,4));
  INSERT INTO SucursalesGasto
  SELECT z.Id_Region, r.Nombre, su.Id_Sucursal, g.idSucursal IS NOT NULL, IFNULL(g.porcentajeGastos, 0),
         m.costoTotal * IFNULL(g.porcentajeGastos, 0) / 100, m.costoTotal
  FROM cli.Sucursales su JOIN cli.Zonas z ON z.Id_Zona = su.Id_Zona JOIN cli.Regiones r ON r.Id_Region = z.Id_Region
  JOIN OrdenesCompraMontos m ON CAST(m.idOrdenCompra AS CHAR) = ParCadIdOrdenCompra
  LEFT JOIN OrdenCompraSucursales g ON g.idOrdenCompra = m.idOrdenCompra AND g.idSucursal = su.Id_Sucursal
  ORDER BY r.Nombre, su.Id_Sucursal;
  SELECT * FROM SucursalesGasto;
  DROP TEMPORARY TABLE SucursalesGasto;
END$$

-- Replaces the split of an order, whose branch becomes PRORRATEO; its percentages must add up to 100.
CREATE PROCEDURE OrdenCompraSucursalesGastoGuarda(IN ParCadIdOrdenCompra VARCHAR(20), IN ParTblRelacion LONGTEXT, OUT ParBitOpExitosa BOOLEAN,
  OUT ParCadMsg VARCHAR(300))
proc: BEGIN
  DECLARE vConfirmada BOOLEAN;
  SET ParBitOpExitosa = 0;
  SELECT o.confirmada INTO vConfirmada FROM OrdenesCompra o WHERE CAST(o.idOrdenCompra AS CHAR) = ParCadIdOrdenCompra;
  IF vConfirmada IS NULL THEN
    SET ParCadMsg = CONCAT('No existe la orden de compra ', ParCadIdOrdenCompra); LEAVE proc;
  END IF;
  IF vConfirmada THEN
    SET ParCadMsg = CONCAT('La orden de compra ', ParCadIdOrdenCompra, ' ya fue confirmada; no es posible modificarla'); LEAVE proc;
  END IF;
  CREATE OR REPLACE TEMPORARY TABLE RelacionNueva AS
  SELECT * FROM JSON_TABLE(ParTblRelacion, '$[*]' COLUMNS(idSucursal VARCHAR(10) PATH '$[1]', idRegion VARCHAR(10) PATH '$[2]',
                                                           porcentajeGastos DECIMAL(7,4) PATH '$[3]')) j;
  IF (SELECT IFNULL(SUM(porcentajeGastos), 0) FROM RelacionNueva) <> 100 THEN
    SET ParCadMsg = 'La suma de los porcentajes de las sucursales debe ser 100%'; LEAVE proc;
  END IF;
  UPDATE OrdenesCompra SET sucursal = 'PRORRATEO' WHERE idOrdenCompra = ParCadIdOrdenCompra;
  DELETE FROM OrdenCompraSucursales WHERE idOrdenCompra = ParCadIdOrdenCompra;
  INSERT INTO OrdenCompraSucursales (idOrdenCompra, idSucursal, idRegion, porcentajeGastos)
  SELECT ParCadIdOrdenCompra, idSucursal, idRegion, porcentajeGastos FROM RelacionNueva;
  DROP TEMPORARY TABLE RelacionNueva;
  SET ParBitOpExitosa = 1, ParCadMsg = CONCAT('Prorrateo de la orden de compra ', ParCadIdOrdenCompra, ' guardado');
END$$

-- Tables: 0 the evidence types ("-01", the invoice as PDF or XML, a photograph per article as
-- "name;line"), 1 the order's evidence, 2 the user's role and the files accepted.
CREATE PROCEDURE EvidenciaLista(IN ParCadIdOrdenCompra VARCHAR(20), IN ParCadUsuario VARCHAR(50))
BEGIN
  DECLARE vContabilidad, vSupervisor BOOLEAN;
  SET vContabilidad = EXISTS(SELECT 1 FROM dorraRio.PermisosUsuario WHERE Usuario = ParCadUsuario AND Permiso = 'CREAR_COTIZACIONES'),
      vSupervisor = EXISTS(SELECT 1 FROM dorraRio.PermisosUsuario WHERE Usuario = ParCadUsuario AND Permiso = 'AUTORIZAR_ORDENCOMPRA');
  SELECT '-01' AS valor, '-- SELECCIONE --' AS texto UNION ALL SELECT 'FACTURA', 'FACTURA (PDF)' UNION ALL SELECT 'FACTURAXML', 'FACTURA (XML)'
  UNION ALL SELECT * FROM (SELECT CONCAT('ARTICULO', d.renglon, ';', d.renglon), CONCAT('FOTOGRAFIA: ', d.descripcion)
                           FROM OrdenesCompra o JOIN CotizacionDetalle d ON d.folio = o.folioCotizacion
                           WHERE o.idOrdenCompra = ParCadIdOrdenCompra ORDER BY d.renglon) a;
  SELECT e.folio, IF(e.tipoEvidencia = 0, 'FACTURA', 'FOTOGRAFIA') AS tipoEvidencia, IFNULL(d.descripcion, e.nombreNormalizado) AS descripcion,
         IFNULL(e.noFactura, '') AS noFactura, d.cantidad, e.nombreArchivo
  FROM EvidenciasCompra e JOIN OrdenesCompra o ON o.idOrdenCompra = e.idOrdenCompra
  LEFT JOIN CotizacionDetalle d ON d.folio = o.folioCotizacion AND d.renglon = e.tipoEvidencia
  WHERE e.idOrdenCompra = ParCadIdOrdenCompra ORDER BY e.folio;
  SELECT NOT (vContabilidad OR vSupervisor) AS usuarioNormal, vContabilidad AS contabilidad, vSupervisor AS supervisorDirector,
         'Imágenes y PDF (*.jpg, *.jpeg, *.png, *.bmp, *.pdf)|*.jpg;*.jpeg;*.png;*.bmp;*.pdf' AS filtro, '.jpg,.jpeg,.png,.bmp,.pdf' AS extensionesValidas;
END$$

CREATE PROCEDURE EvidenciaGuarda(IN ParCadIdOrdenCompra VARCHAR(20), IN ParIntTipoEvidencia SMALLINT, IN ParCadNombreNormalizado VARCHAR(100),
  IN ParCadNombreArchivo VARCHAR(300), IN ParBinArchivo LONGBLOB, IN ParCadUsuario VARCHAR(50), IN ParCadAnio VARCHAR(4),
  IN ParCadNoFactura VARCHAR(50), IN ParDatFechaFactura DATE, OUT ParBitOpExitosa BOOLEAN, OUT ParCadMsg VARCHAR(300))
proc: BEGIN
  SET ParBitOpExitosa = 0;
  IF NOT EXISTS(SELECT 1 FROM OrdenesCompra WHERE CAST(idOrdenCompra AS CHAR) = ParCadIdOrdenCompra) THEN
    SET ParCadMsg = CONCAT('No existe la orden de compra ', ParCadIdOrdenCompra); LEAVE proc;
  END IF;
  IF CHAR_LENGTH(ParCadNombreArchivo) > 200 THEN
    SET ParCadMsg = 'El nombre del archivo no debe exceder de 200 caracteres'; LEAVE proc;
  END IF;
  INSERT INTO EvidenciasCompra (idOrdenCompra, tipoEvidencia, nombreNormalizado, nombreArchivo, archivo, anio, noFactura, fechaFactura, usuario)
  VALUES (ParCadIdOrdenCompra, ParIntTipoEvidencia, ParCadNombreNormalizado, ParCadNombreArchivo, ParBinArchivo, ParCadAnio,
          IF(ParIntTipoEvidencia = 0, ParCadNoFactura, NULL), IF(ParIntTipoEvidencia = 0, ParDatFechaFactura, NULL), ParCadUsuario);
  SET ParBitOpExitosa = 1, ParCadMsg = CONCAT('Evidencia ', LAST_INSERT_ID(), ' guardada');
END$$

CREATE PROCEDURE EvidenciaArchivo(IN ParIntFolio SMALLINT)
BEGIN
  SELECT archivo FROM EvidenciasCompra WHERE folio = ParIntFolio;
END$$

CREATE PROCEDURE EvidenciaElimina(IN ParIntFolio SMALLINT, OUT ParBitOpExitosa BOOLEAN, OUT ParCadMsg VARCHAR(300))
proc: BEGIN
  SET ParBitOpExitosa = 0;
  IF NOT EXISTS(SELECT 1 FROM EvidenciasCompra WHERE folio = ParIntFolio) THEN
    SET ParCadMsg = CONCAT('No existe la evidencia ', ParIntFolio); LEAVE proc;
  END IF;
  DELETE FROM EvidenciasCompra WHERE folio = ParIntFolio;
  SET ParBitOpExitosa = 1, ParCadMsg = CONCAT('Evidencia ', ParIntFolio, ' eliminada');
END$$

DELIMITER ;
