-- Claims to the BDP: the confirmed purchase orders of a period, the validation of their evidence and
-- the data of the presentation.
USE bdp;

DELIMITER $$

-- Tables: 0 the BDP years, 1 the periods of the year given.
CREATE PROCEDURE ReclamoFiltros(IN ParCadAnio VARCHAR(4))
BEGIN
  SELECT '-01' AS valor, '-- SELECCIONE --' AS texto
  UNION ALL SELECT * FROM (SELECT DISTINCT CAST(anio AS CHAR) AS valor, CAST(anio AS CHAR) AS texto FROM Bdp ORDER BY 1 DESC) a;
  SELECT '-01' AS valor, '-- SELECCIONE --' AS texto
  UNION ALL SELECT * FROM (SELECT CAST(p.idPeriodo AS CHAR), CONCAT(DATE_FORMAT(p.fechaInicio, '%d/%m/%Y'), ' - ', DATE_FORMAT(p.fechaFin, '%d/%m/%Y'))
                           FROM Periodos p JOIN Bdp b ON b.idBdp = p.idBdp WHERE CAST(b.anio AS CHAR) = ParCadAnio ORDER BY p.fechaInicio) p;
END$$

-- The confirmed orders created in the period, none marked yet (through a table, so that the two
-- flags reach the program as bits).
CREATE PROCEDURE ReclamoOrdenesCompra(IN ParCadAnio VARCHAR(4), IN ParCadIdPeriodo VARCHAR(20))
BEGIN
  CREATE OR REPLACE TEMPORARY TABLE OrdenesReclamo (seleccionada BOOLEAN NOT NULL, idOrdenCompra INT, facturaCapturada BOOLEAN NOT NULL,
    solicita VARCHAR(50), idCategoria INT, nombreCategoria VARCHAR(100), observaciones VARCHAR(500), sucursal VARCHAR(10), costo DECIMAL(18,4),
    costoTotal DECIMAL(18,4), montoBdp DECIMAL(18,4), idProveedor INT, nombreProveedor VARCHAR(150));
  INSERT INTO OrdenesReclamo
  SELECT 0, o.idOrdenCompra, EXISTS(SELECT 1 FROM EvidenciasCompra e WHERE e.idOrdenCompra = o.idOrdenCompra AND e.tipoEvidencia = 0),
         s.usuario, s.idCategoria, c.nombre, s.observaciones, o.sucursal, m.costo, m.costoTotal, m.montoBdp, q.idProveedor, pr.nombre
  FROM OrdenesCompra o JOIN OrdenesCompraMontos m ON m.idOrdenCompra = o.idOrdenCompra JOIN Solicitudes s ON s.idSolicitud = o.idSolicitud
  JOIN Categorias c ON c.idCategoria = s.idCategoria JOIN Cotizaciones q ON q.folio = o.folioCotizacion
  JOIN Proveedores pr ON pr.idProveedor = q.idProveedor JOIN Bdp b ON b.idBdp = s.idBdp
  JOIN Periodos p ON p.idBdp = b.idBdp AND CAST(p.idPeriodo AS CHAR) = ParCadIdPeriodo
  WHERE o.confirmada = 1 AND CAST(b.anio AS CHAR) = ParCadAnio AND DATE(o.fechaCreacion) BETWEEN p.fechaInicio AND p.fechaFin
  ORDER BY c.nombre, o.idOrdenCompra;
  SELECT * FROM OrdenesReclamo;
  DROP TEMPORARY TABLE OrdenesReclamo;
END$$

-- Tables: 0 the articles of the orders without their photograph, 1 the orders without an invoice.
CREATE PROCEDURE ReclamoValidacion(IN ParTblOrdenes LONGTEXT)
BEGIN
  CREATE OR REPLACE TEMPORARY TABLE OrdenesValidar AS
  SELECT * FROM JSON_TABLE(ParTblOrdenes, '$[*]' COLUMNS(idOrdenCompra INT PATH '$[0]')) j;
  SELECT o.idOrdenCompra AS ordenCompra, d.renglon, d.descripcion AS articulo
  FROM OrdenesValidar v JOIN OrdenesCompra o ON o.idOrdenCompra = v.idOrdenCompra JOIN CotizacionDetalle d ON d.folio = o.folioCotizacion
  WHERE NOT EXISTS(SELECT 1 FROM EvidenciasCompra e WHERE e.idOrdenCompra = o.idOrdenCompra AND e.tipoEvidencia = d.renglon)
  ORDER BY o.idOrdenCompra, d.renglon;
  SELECT o.idOrdenCompra AS ordenCompra, s.observaciones AS solicitud
  FROM OrdenesValidar v JOIN OrdenesCompra o ON o.idOrdenCompra = v.idOrdenCompra JOIN Solicitudes s ON s.idSolicitud = o.idSolicitud
  WHERE NOT EXISTS(SELECT 1 FROM EvidenciasCompra e WHERE e.idOrdenCompra = o.idOrdenCompra AND e.tipoEvidencia = 0)
  ORDER BY o.idOrdenCompra;
  DROP TEMPORARY TABLE OrdenesValidar;
END$$

-- Tables: 0 the categories of the orders with their number of orders; 1 the orders (category, invoice
-- and six more columns for the slides); 2 the photographs of their articles. All in the same
-- category order.
CREATE PROCEDURE ReclamoPresentacion(IN ParCadAnio VARCHAR(4), IN ParTblOrdenes LONGTEXT)
BEGIN
  CREATE OR REPLACE TEMPORARY TABLE OrdenesPresentacion AS
  SELECT o.idOrdenCompra, o.folioCotizacion, o.sucursal, s.idCategoria, c.nombre AS nombreCategoria, s.observaciones
  FROM JSON_TABLE(ParTblOrdenes, '$[*]' COLUMNS(idOrdenCompra INT PATH '$[0]')) j JOIN OrdenesCompra o ON o.idOrdenCompra = j.idOrdenCompra
  JOIN Solicitudes s ON s.idSolicitud = o.idSolicitud JOIN Categorias c ON c.idCategoria = s.idCategoria JOIN Bdp b ON b.idBdp = s.idBdp
  WHERE CAST(b.anio AS CHAR) = ParCadAnio;
  SELECT idCategoria, nombreCategoria, COUNT(*) AS totalOrdenes FROM OrdenesPresentacion
  GROUP BY idCategoria, nombreCategoria ORDER BY nombreCategoria, idCategoria;
  SELECT op.idCategoria, IFNULL((SELECT MAX(e.noFactura) FROM EvidenciasCompra e WHERE e.idOrdenCompra = op.idOrdenCompra AND e.tipoEvidencia = 0), '') AS factura,
         op.idOrdenCompra AS ordenCompra, pr.nombre AS proveedor, IFNULL(op.sucursal, '') AS sucursal, op.observaciones AS solicitud,
         m.costoTotal, m.montoBdp
  FROM OrdenesPresentacion op JOIN OrdenesCompraMontos m ON m.idOrdenCompra = op.idOrdenCompra JOIN Cotizaciones q ON q.folio = op.folioCotizacion
  JOIN Proveedores pr ON pr.idProveedor = q.idProveedor
  ORDER BY op.nombreCategoria, op.idCategoria, op.idOrdenCompra;
  SELECT op.idCategoria AS categoria, CONCAT(e.folio, '_', e.nombreArchivo) AS nombreArchivo, 'FOTOGRAFIA' AS tipoEvidencia, e.archivo
  FROM OrdenesPresentacion op JOIN EvidenciasCompra e ON e.idOrdenCompra = op.idOrdenCompra
  WHERE e.tipoEvidencia > 0
  ORDER BY op.nombreCategoria, op.idCategoria, e.folio;
  DROP TEMPORARY TABLE OrdenesPresentacion;
END$$

DELIMITER ;
