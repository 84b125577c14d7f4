-- BDP (annual promotion budget): records, periods, categories, subcategories, accounting
-- accounts and exchange rates, with their procedures.
USE bdp;

CREATE TABLE TiposBdp (
  idTipoBdp VARCHAR(10) PRIMARY KEY,
  descripcion VARCHAR(100) NOT NULL
);

CREATE TABLE Bdp (
  idBdp INT AUTO_INCREMENT PRIMARY KEY,
  anio INT NOT NULL,
  monto DECIMAL(18,2) NOT NULL,
  diasValidosPrev INT NOT NULL,
  idTipoBdp VARCHAR(10) NOT NULL,
  empresa VARCHAR(10) NOT NULL,
  usuario VARCHAR(50) NOT NULL,
  activo BOOLEAN NOT NULL DEFAULT 0,
  abierto BOOLEAN NOT NULL DEFAULT 0,
  fum DATETIME NOT NULL DEFAULT NOW()
);

CREATE TABLE Periodos (
  idPeriodo INT AUTO_INCREMENT PRIMARY KEY,
  idBdp INT NOT NULL,
  fechaInicio DATE NOT NULL,
  fechaFin DATE NOT NULL,
  fechaMaximaReclamo DATE NOT NULL,
  finalizado BOOLEAN NOT NULL DEFAULT 0,
  empresa VARCHAR(10) NOT NULL,
  usuario VARCHAR(50) NOT NULL,
  activo BOOLEAN NOT NULL DEFAULT 1,
  fum DATETIME NOT NULL DEFAULT NOW()
);

CREATE TABLE Categorias (
  idCategoria INT AUTO_INCREMENT PRIMARY KEY,
  idBdp INT NOT NULL,
  nombre VARCHAR(100) NOT NULL,
  pctjeDescuento DECIMAL(5,2) NOT NULL,
  empresa VARCHAR(10) NOT NULL,
  usuario VARCHAR(50) NOT NULL,
  activo BOOLEAN NOT NULL DEFAULT 1,
  fum DATETIME NOT NULL DEFAULT NOW()
);

-- Subcategory keys start apart from category keys: the account screen tells them apart by key.
CREATE TABLE Subcategorias (
  idSubcategoria INT AUTO_INCREMENT PRIMARY KEY,
  idCategoria INT NOT NULL,
  nombre VARCHAR(100) NOT NULL,
  descripcion VARCHAR(2000) NOT NULL,
  aplicaPctjePadre BOOLEAN NOT NULL,
  aplicaPctjePropio BOOLEAN NOT NULL,
  pctjePersonalizado DECIMAL(5,2) NOT NULL DEFAULT 0,
  requiereAnexo BOOLEAN NOT NULL DEFAULT 0,
  requiereJustificacion BOOLEAN NOT NULL DEFAULT 0,
  maxArticulosJustificacion SMALLINT NOT NULL DEFAULT 0,
  empresa VARCHAR(10) NOT NULL,
  usuario VARCHAR(50) NOT NULL,
  fum DATETIME NOT NULL DEFAULT NOW(),
  nombreArchivoAnexo VARCHAR(200) NULL,
  extensionAnexo VARCHAR(20) NULL,
  archivoAnexo LONGBLOB NULL,
  usuarioAnexo VARCHAR(50) NULL
) AUTO_INCREMENT = 1001;

CREATE TABLE CuentasContables (
  ctaContable VARCHAR(30) PRIMARY KEY,
  nombre VARCHAR(200) NOT NULL,
  esCargo BOOLEAN NOT NULL
);

CREATE TABLE RelacionCatCtasContables (
  idBdp INT NOT NULL,
  esCategoria BOOLEAN NOT NULL,
  esSubcategoria BOOLEAN NOT NULL,
  idCategoria INT NOT NULL,
  idSubcategoria INT NULL,
  ctaContable VARCHAR(30) NOT NULL,
  usuario VARCHAR(50) NOT NULL,
  fum DATETIME NOT NULL DEFAULT NOW()
);

CREATE TABLE TiposCambio (
  idTipoCambio INT AUTO_INCREMENT PRIMARY KEY,
  idBdp INT NOT NULL,
  tipoCambio DECIMAL(18,4) NOT NULL,
  fechaInicio DATE NOT NULL,
  horaInicio VARCHAR(8) NOT NULL,
  fechaFin DATE NOT NULL,
  horaFin VARCHAR(8) NOT NULL,
  aplicado BOOLEAN NOT NULL DEFAULT 0,
  usuario VARCHAR(50) NOT NULL,
  fum DATETIME NOT NULL DEFAULT NOW()
);

INSERT INTO TiposBdp VALUES ('NAC', 'NACIONAL'), ('EXP', 'EXPORTACIÓN');
INSERT INTO CuentasContables VALUES ('6010-001', 'GASTOS DE PROMOCIÓN', 1), ('6010-002', 'PUBLICIDAD', 1),
  ('6010-003', 'MATERIAL PROMOCIONAL', 1), ('2105-001', 'ACREEDORES DIVERSOS', 0);

DELIMITER $$

-- ------------------------------------------------------------------ exchange rates

CREATE PROCEDURE TiposCambioInserta(IN ParCadIdBdp VARCHAR(20), IN ParNumTipoCambio DECIMAL(18,4),
  IN ParDatFechaInicio DATE, IN ParCadHoraInicio VARCHAR(8), IN ParDatFechaFin DATE, IN ParCadHoraFin VARCHAR(8),
  IN ParCadUsuario VARCHAR(50), OUT ParBitOpExitosa BOOLEAN, OUT ParCadMsg VARCHAR(300))
proc: BEGIN
  SET ParBitOpExitosa = 0;
  IF NOT EXISTS(SELECT 1 FROM Bdp WHERE idBdp = ParCadIdBdp) THEN
    SET ParCadMsg = 'No existe el registro de BDP indicado'; LEAVE proc;
  END IF;
  IF ParNumTipoCambio IS NULL OR ParNumTipoCambio <= 0 THEN
    SET ParCadMsg = 'El tipo de cambio debe ser mayor a cero'; LEAVE proc;
  END IF;
  IF ParDatFechaFin < ParDatFechaInicio THEN
    SET ParCadMsg = 'La fecha final no puede ser anterior a la fecha inicial'; LEAVE proc;
  END IF;
  INSERT INTO TiposCambio (idBdp, tipoCambio, fechaInicio, horaInicio, fechaFin, horaFin, usuario)
  VALUES (ParCadIdBdp, ParNumTipoCambio, ParDatFechaInicio, ParCadHoraInicio, ParDatFechaFin, ParCadHoraFin, ParCadUsuario);
  SET ParBitOpExitosa = 1, ParCadMsg = 'Tipo de cambio registrado';
END$$

CREATE PROCEDURE TipoCambioElimina(IN ParIntTipoCambio INT, IN ParCadUsuario VARCHAR(50),
  OUT ParBitOpExitosa BOOLEAN, OUT ParCadMsg VARCHAR(300))
proc: BEGIN
  SET ParBitOpExitosa = 0;
  IF NOT EXISTS(SELECT 1 FROM TiposCambio WHERE idTipoCambio = ParIntTipoCambio) THEN
    SET ParCadMsg = 'No existe el tipo de cambio indicado'; LEAVE proc;
  END IF;
  IF EXISTS(SELECT 1 FROM TiposCambio WHERE idTipoCambio = ParIntTipoCambio AND aplicado = 1) THEN
    SET ParCadMsg = 'No es posible eliminar un tipo de cambio aplicado'; LEAVE proc;
  END IF;
  DELETE FROM TiposCambio WHERE idTipoCambio = ParIntTipoCambio;
  SET ParBitOpExitosa = 1, ParCadMsg = CONCAT('Tipo de cambio eliminado por ', ParCadUsuario);
END$$

CREATE PROCEDURE TipoCambioLista(IN ParCadIdBdp VARCHAR(20))
BEGIN
  SELECT idTipoCambio, idBdp, tipoCambio, fechaInicio, horaInicio, fechaFin, horaFin, aplicado, usuario, fum
  FROM TiposCambio WHERE idBdp = ParCadIdBdp ORDER BY fechaInicio, idTipoCambio;
END$$

CREATE PROCEDURE TipoCambioAplica(IN ParIntIdTipoCambio INT, IN ParCadIdBdp VARCHAR(20),
  OUT ParBitOpExitosa BOOLEAN, OUT ParCadMsg VARCHAR(300))
proc: BEGIN
  SET ParBitOpExitosa = 0;
  IF NOT EXISTS(SELECT 1 FROM TiposCambio WHERE idTipoCambio = ParIntIdTipoCambio AND idBdp = ParCadIdBdp) THEN
    SET ParCadMsg = 'El tipo de cambio no pertenece al BDP indicado'; LEAVE proc;
  END IF;
  UPDATE TiposCambio SET aplicado = (idTipoCambio = ParIntIdTipoCambio), fum = NOW() WHERE idBdp = ParCadIdBdp;
  SET ParBitOpExitosa = 1, ParCadMsg = 'Tipo de cambio aplicado';
END$$

-- ------------------------------------------------------------------ accounting accounts

-- Every category and subcategory of the BDP, each with its accounts; those without an account
-- come once with an empty account (a sample row).
CREATE PROCEDURE RelacionCatCtasContablesDetalle(IN ParCadIdBdp VARCHAR(20))
BEGIN
  SELECT e.esCategoria, e.esSubcategoria, e.idCategoria, e.idSubcategoria,
         IFNULL(r.ctaContable, '') AS ctaContable, IFNULL(cc.esCargo, 0) AS esCargo,
         e.nombreCategoria, e.nombreSubcategoria, IFNULL(cc.nombre, '') AS nombreCuentaContable
  FROM (SELECT 1 AS esCategoria, 0 AS esSubcategoria, c.idCategoria, NULL AS idSubcategoria,
               c.nombre AS nombreCategoria, '' AS nombreSubcategoria, c.idBdp
        FROM Categorias c WHERE c.idBdp = ParCadIdBdp
        UNION ALL
        SELECT 0, 1, c.idCategoria, s.idSubcategoria, c.nombre, s.nombre, c.idBdp
        FROM Categorias c JOIN Subcategorias s ON s.idCategoria = c.idCategoria WHERE c.idBdp = ParCadIdBdp) e
  LEFT JOIN RelacionCatCtasContables r ON r.idBdp = e.idBdp AND r.esCategoria = e.esCategoria
       AND r.idCategoria = e.idCategoria AND IFNULL(r.idSubcategoria, 0) = IFNULL(e.idSubcategoria, 0)
  LEFT JOIN CuentasContables cc ON cc.ctaContable = r.ctaContable
  ORDER BY e.nombreCategoria, e.esSubcategoria, e.nombreSubcategoria, r.ctaContable;
END$$

CREATE PROCEDURE RelacionCatCtasContablesEliminar(IN ParCadIdBdp VARCHAR(20), IN ParCadIdCategoria VARCHAR(20),
  IN ParCadIdSubcategoria VARCHAR(20), IN ParCadCtaContable VARCHAR(30), IN ParBitEsCategoria BOOLEAN,
  IN ParBitEsSubcategoria BOOLEAN, OUT ParBitOpExitosa BOOLEAN, OUT ParCadMsg VARCHAR(300))
proc: BEGIN
  SET ParBitOpExitosa = 0;
  IF EXISTS(SELECT 1 FROM Bdp WHERE idBdp = ParCadIdBdp AND abierto = 1) THEN
    SET ParCadMsg = 'El sistema BDP está abierto: no es posible eliminar cuentas contables'; LEAVE proc;
  END IF;
  DELETE FROM RelacionCatCtasContables
  WHERE idBdp = ParCadIdBdp AND idCategoria = ParCadIdCategoria AND ctaContable = ParCadCtaContable
    AND esCategoria = ParBitEsCategoria AND esSubcategoria = ParBitEsSubcategoria
    AND IFNULL(idSubcategoria, 0) = IF(ParBitEsSubcategoria, ParCadIdSubcategoria, 0);
  IF ROW_COUNT() = 0 THEN
    SET ParCadMsg = 'No existe la relación indicada'; LEAVE proc;
  END IF;
  SET ParBitOpExitosa = 1, ParCadMsg = 'Relación eliminada';
END$$

CREATE PROCEDURE RelacionCatCtasContablesCrearRelacion(IN ParCadIdBdp VARCHAR(20), IN ParCadIdCategoria VARCHAR(20),
  IN ParCadIdSubcategoria VARCHAR(20), IN ParCadCuentaContable VARCHAR(30), IN ParBitEsCategoria BOOLEAN,
  IN ParBitEsSubcategoria BOOLEAN, IN ParCadUsuario VARCHAR(50), OUT ParBitOpExitosa BOOLEAN, OUT ParCadMsg VARCHAR(300))
proc: BEGIN
  DECLARE subcategoria INT DEFAULT IF(ParBitEsSubcategoria, ParCadIdSubcategoria, NULL);
  SET ParBitOpExitosa = 0;
  IF NOT EXISTS(SELECT 1 FROM CuentasContables WHERE ctaContable = ParCadCuentaContable) THEN
    SET ParCadMsg = CONCAT('La cuenta contable ', ParCadCuentaContable, ' no existe en el catálogo'); LEAVE proc;
  END IF;
  IF NOT EXISTS(SELECT 1 FROM Categorias WHERE idCategoria = ParCadIdCategoria AND idBdp = ParCadIdBdp) THEN
    SET ParCadMsg = 'La categoría no pertenece al BDP indicado'; LEAVE proc;
  END IF;
  IF EXISTS(SELECT 1 FROM RelacionCatCtasContables WHERE idBdp = ParCadIdBdp AND idCategoria = ParCadIdCategoria
            AND IFNULL(idSubcategoria, 0) = IFNULL(subcategoria, 0) AND ctaContable = ParCadCuentaContable) THEN
    SET ParCadMsg = 'La relación con la cuenta contable ya existe'; LEAVE proc;
  END IF;
  INSERT INTO RelacionCatCtasContables (idBdp, esCategoria, esSubcategoria, idCategoria, idSubcategoria, ctaContable, usuario)
  VALUES (ParCadIdBdp, ParBitEsCategoria, ParBitEsSubcategoria, ParCadIdCategoria, subcategoria, ParCadCuentaContable, ParCadUsuario);
  SET ParBitOpExitosa = 1, ParCadMsg = 'Relación creada';
END$$

CREATE PROCEDURE RelacionCatCtasContablesCombo(IN ParCadIdBdp VARCHAR(20))
BEGIN
  SELECT 1 AS esCategoria, 0 AS esSubcategoria, c.idCategoria, NULL AS idSubcategoria,
         c.nombre AS nombreCategoria, '' AS nombreSubcategoria
  FROM Categorias c WHERE c.idBdp = ParCadIdBdp
  UNION ALL
  SELECT 0, 1, c.idCategoria, s.idSubcategoria, c.nombre, s.nombre
  FROM Categorias c JOIN Subcategorias s ON s.idCategoria = c.idCategoria WHERE c.idBdp = ParCadIdBdp
  ORDER BY nombreCategoria, esSubcategoria, nombreSubcategoria;
END$$

DELIMITER ;
