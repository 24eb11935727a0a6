-- PedidosNET schema for MariaDB (lower_case_table_names=1). Load into an empty ped_demo.
-- Money columns are DOUBLE.

CREATE TABLE nivel_vendedor (
  Nv_id INT NOT NULL PRIMARY KEY,
  Nv_Desc VARCHAR(40) NOT NULL DEFAULT ''
);

CREATE TABLE provincia (
  Prv_id INT NOT NULL PRIMARY KEY,
  Prv_Desc VARCHAR(60) NOT NULL DEFAULT ''
);

CREATE TABLE localidad (
  Prv_id INT NOT NULL,
  Loc_id INT NOT NULL,
  Loc_Desc VARCHAR(60) NOT NULL DEFAULT '',
  PRIMARY KEY (Prv_id, Loc_id)
);

-- Structure: NroVenGer/NroVenDis/NroVenLid hold the seller numbers of the upline
-- (a gerente points to itself in all three, a distribuidor in Dis and Lid, a lider in Lid).
CREATE TABLE clientes (
  Vnd_NroVen INT NOT NULL PRIMARY KEY,
  TipoDoc VARCHAR(5) NOT NULL DEFAULT '',
  NroDoc INT NOT NULL DEFAULT 0,
  Vnd_Ape VARCHAR(50) NOT NULL DEFAULT '',
  Vnd_Nom VARCHAR(50) NOT NULL DEFAULT '',
  Vnd_FecIngr DATE NULL,
  Vnd_Suspendido INT NOT NULL DEFAULT 0,
  Est_Id INT NOT NULL DEFAULT 0,
  Hijos INT NOT NULL DEFAULT 0,
  Vnd_Direcc VARCHAR(100) NOT NULL DEFAULT '',
  Prv_id INT NOT NULL DEFAULT 0,
  Loc_id INT NOT NULL DEFAULT 0,
  Loc_Desc VARCHAR(60) NOT NULL DEFAULT '',
  Vnd_TE VARCHAR(30) NOT NULL DEFAULT '',
  Vnd_Fax VARCHAR(30) NOT NULL DEFAULT '',
  Vnd_Horario VARCHAR(50) NOT NULL DEFAULT '',
  Vnd_Mail VARCHAR(80) NOT NULL DEFAULT '',
  vnd_email VARCHAR(80) NULL,
  vnd_ocupacion VARCHAR(50) NULL,
  Vnd_FecNac DATE NULL,
  NroVenGer INT NOT NULL DEFAULT 0,
  TipoDocGer VARCHAR(5) NOT NULL DEFAULT '',
  NroDocGer INT NOT NULL DEFAULT 0,
  NroVenDis INT NOT NULL DEFAULT 0,
  TipoDocDis VARCHAR(5) NOT NULL DEFAULT '',
  NroDocDis INT NOT NULL DEFAULT 0,
  NroVenLid INT NOT NULL DEFAULT 0,
  TipoDocLid VARCHAR(5) NOT NULL DEFAULT '',
  NroDocLid INT NOT NULL DEFAULT 0,
  Vnd_NroVen_Ini INT NOT NULL DEFAULT 0,
  TipoDocIni VARCHAR(5) NOT NULL DEFAULT '',
  NroDocIni INT NOT NULL DEFAULT 0,
  Nv_id INT NOT NULL DEFAULT 4,
  Vnd_CanPres INT NOT NULL DEFAULT 0,
  Vnd_FecUltVenta DATE NULL,
  Div_id INT NOT NULL DEFAULT 0,
  Sexo VARCHAR(1) NOT NULL DEFAULT '',
  NumPer INT NOT NULL DEFAULT 0,
  pass_base VARCHAR(64) NOT NULL DEFAULT '',
  pass_ingr VARCHAR(64) NOT NULL DEFAULT '',
  vnd_modif TINYINT NOT NULL DEFAULT 0,
  vnd_demovil TINYINT NOT NULL DEFAULT 0,
  nrovenprop INT NOT NULL DEFAULT 0,
  KEY (NroDoc), KEY (NroVenGer), KEY (NroVenDis), KEY (NroVenLid)
);

CREATE VIEW vt_clientes AS
  SELECT c.Vnd_NroVen, CONCAT(c.Vnd_Ape, ' ', c.Vnd_Nom) AS Cliente, c.Nv_id,
         c.NroVenGer, COALESCE(CONCAT(g.Vnd_Ape, ' ', g.Vnd_Nom), '') AS Gerente,
         c.NroVenDis, COALESCE(CONCAT(d.Vnd_Ape, ' ', d.Vnd_Nom), '') AS Distribuidor,
         c.NroVenLid, COALESCE(CONCAT(l.Vnd_Ape, ' ', l.Vnd_Nom), '') AS Lider,
         COALESCE(lo.Loc_Desc, c.Loc_Desc) AS Localidad
  FROM clientes c
  LEFT JOIN clientes g ON g.Vnd_NroVen = c.NroVenGer
  LEFT JOIN clientes d ON d.Vnd_NroVen = c.NroVenDis
  LEFT JOIN clientes l ON l.Vnd_NroVen = c.NroVenLid
  LEFT JOIN localidad lo ON lo.Prv_id = c.Prv_id AND lo.Loc_id = c.Loc_id;

CREATE TABLE tipopedido (
  Tp_id INT NOT NULL PRIMARY KEY,
  Tp_Desc VARCHAR(40) NOT NULL DEFAULT '',
  Tp_Extra VARCHAR(40) NOT NULL DEFAULT '',
  Tp_Promo INT NOT NULL DEFAULT 0
);

CREATE TABLE articulo (
  Art_id VARCHAR(20) NOT NULL PRIMARY KEY,
  Tp_id INT NOT NULL DEFAULT 0,
  Art_Desc VARCHAR(80) NOT NULL DEFAULT '',
  Art_Precio DOUBLE NOT NULL DEFAULT 0,
  Cat_id INT NOT NULL DEFAULT 0,
  Und50 TINYINT NOT NULL DEFAULT 0,
  Art_CatLg VARCHAR(20) NOT NULL DEFAULT '',
  art_esoferta TINYINT NOT NULL DEFAULT 0
);

CREATE TABLE articreloj (
  Art_id VARCHAR(20) NOT NULL,
  Art_idRlj VARCHAR(20) NOT NULL,
  Precio DOUBLE NOT NULL DEFAULT 0,
  PRIMARY KEY (Art_id, Art_idRlj)
);

-- Periods: the open one has Desde set and Hasta NULL.
CREATE TABLE rangoperiodo (
  NumPer INT NOT NULL PRIMARY KEY,
  Desde DATE NULL,
  Hasta DATE NULL,
  MesPN VARCHAR(20) NOT NULL DEFAULT '',
  Anio INT NOT NULL DEFAULT 0,
  periodo VARCHAR(40) NOT NULL DEFAULT ''
);

CREATE TABLE parametros (
  par_id INT NOT NULL PRIMARY KEY,
  par_unid_min_smj INT NOT NULL DEFAULT 0,
  par_relacionar_relojes TINYINT NOT NULL DEFAULT 0,
  par_bloquearcarga TINYINT NOT NULL DEFAULT 0
);

-- Orders. pd_porcdesc, codund50, codund50op are Pedido.Pd_PorcDes, Art_id50, Art_id50Op.
CREATE TABLE pedido (
  pd_id INT NOT NULL AUTO_INCREMENT PRIMARY KEY,
  tp_id INT NOT NULL DEFAULT 0,
  vnd_nroven INT NOT NULL DEFAULT 0,
  tipodoc VARCHAR(5) NOT NULL DEFAULT '',
  nrodoc INT NOT NULL DEFAULT 0,
  pd_fecha DATE NULL,
  pd_canart INT NOT NULL DEFAULT 0,
  pd_porcdesc INT NOT NULL DEFAULT 0,
  pd_obs VARCHAR(255) NOT NULL DEFAULT '',
  nrovenger INT NOT NULL DEFAULT 0,
  nrovendis INT NOT NULL DEFAULT 0,
  nrovenlid INT NOT NULL DEFAULT 0,
  nv_id INT NOT NULL DEFAULT 0,
  emp_id INT NOT NULL DEFAULT 0,
  nrovenprop INT NOT NULL DEFAULT 0,
  emp_id_prop INT NOT NULL DEFAULT 0,
  codund50 VARCHAR(20) NOT NULL DEFAULT '',
  codund50op VARCHAR(20) NOT NULL DEFAULT '',
  numper INT NOT NULL DEFAULT 0,
  nropaq INT NOT NULL DEFAULT 0,
  pd_volcado INT NOT NULL DEFAULT 0,
  pre_codigo VARCHAR(20) NOT NULL DEFAULT '',
  KEY (numper, vnd_nroven)
);

-- art_precio is the unit price (exported as Pd_PrecUnit; Pd_Monto = pd_cant * art_precio).
CREATE TABLE item_pedido (
  it_id INT NOT NULL AUTO_INCREMENT PRIMARY KEY,
  pd_id INT NOT NULL,
  art_id VARCHAR(20) NOT NULL,
  pd_cant INT NOT NULL DEFAULT 0,
  pd_ent INT NOT NULL DEFAULT 0,
  art_precio DOUBLE NOT NULL DEFAULT 0,
  pd_extra VARCHAR(50) NOT NULL DEFAULT '',
  KEY (pd_id)
);

-- Orders saved together share nrogrp.
CREATE TABLE grupopedido (
  nrogrp INT NOT NULL,
  pd_id INT NOT NULL,
  PRIMARY KEY (nrogrp, pd_id),
  KEY (pd_id)
);

CREATE TABLE pedidooferta (
  pd_id INT NOT NULL,
  art_id VARCHAR(20) NOT NULL,
  esregalo INT NOT NULL DEFAULT 0,
  art_precio DOUBLE NOT NULL DEFAULT 0,
  cant INT NOT NULL DEFAULT 0,
  pendiente INT NOT NULL DEFAULT 0,
  PRIMARY KEY (pd_id, art_id)
);

-- Orders loaded from phones, waiting to be taken in.
CREATE TABLE ped_tmp (
  pt_id INT NOT NULL AUTO_INCREMENT PRIMARY KEY,
  vnd_nroven INT NOT NULL,
  numper INT NOT NULL,
  art_id VARCHAR(20) NOT NULL,
  pd_cant INT NOT NULL DEFAULT 0
);

CREATE TABLE paquete_cliente (
  numper INT NOT NULL,
  vnd_nroven INT NOT NULL,
  nropaq INT NOT NULL,
  fecha_paq DATETIME NULL,
  pedidos INT NOT NULL DEFAULT 0,
  unidades INT NOT NULL DEFAULT 0,
  pvp DOUBLE NOT NULL DEFAULT 0,
  distribuciones INT NOT NULL DEFAULT 0,
  nv_id INT NOT NULL DEFAULT 0,
  PRIMARY KEY (numper, vnd_nroven, nropaq)
);

CREATE TABLE premio (
  pre_codigo VARCHAR(20) NOT NULL PRIMARY KEY,
  pre_desc VARCHAR(80) NOT NULL DEFAULT '',
  pre_puntos INT NOT NULL DEFAULT 0
);

-- Promo gift (e.g. a T-shirt) for semijoya orders of at least Unidades units in NumPer.
CREATE TABLE premiodisponiblepedido (
  Pre_Id INT NOT NULL AUTO_INCREMENT PRIMARY KEY,
  NumPer INT NOT NULL,
  Pre_Codigo VARCHAR(20) NOT NULL,
  Pre_Desc VARCHAR(80) NOT NULL DEFAULT '',
  Unidades INT NOT NULL DEFAULT 0
);

CREATE TABLE solicitudpremio (
  sol_id INT NOT NULL AUTO_INCREMENT PRIMARY KEY,
  numper INT NOT NULL DEFAULT 0,
  vnd_nroven INT NOT NULL DEFAULT 0,
  nropaq INT NOT NULL DEFAULT 0,
  pre_codigo VARCHAR(20) NOT NULL DEFAULT '',
  cantidad INT NOT NULL DEFAULT 1,
  prom_id INT NOT NULL DEFAULT 0,
  art_id VARCHAR(20) NOT NULL DEFAULT '',
  KEY (numper, vnd_nroven)
);

CREATE TABLE puntoscliente (
  vnd_nroven INT NOT NULL PRIMARY KEY,
  puntaje INT NOT NULL DEFAULT 0
);

CREATE TABLE movclientes (
  Mov_id INT NOT NULL AUTO_INCREMENT PRIMARY KEY,
  Vnd_NroVen INT NOT NULL DEFAULT 0,
  Fecha DATE NULL,
  Nv_id INT NOT NULL DEFAULT 0,
  Tip_Mov VARCHAR(1) NOT NULL DEFAULT '',
  NroVenGer INT NOT NULL DEFAULT 0,
  NroVenDis INT NOT NULL DEFAULT 0,
  NroVenLid INT NOT NULL DEFAULT 0,
  Nv_id_New INT NOT NULL DEFAULT 0,
  NroVenGerNew INT NOT NULL DEFAULT 0,
  NroVenDisNew INT NOT NULL DEFAULT 0,
  NroVenLidNew INT NOT NULL DEFAULT 0,
  NumPer INT NOT NULL DEFAULT 0
);

CREATE TABLE logs (
  log_id INT NOT NULL AUTO_INCREMENT PRIMARY KEY,
  Accion VARCHAR(100) NOT NULL DEFAULT '',
  Detalle VARCHAR(255) NOT NULL DEFAULT '',
  Fecha DATETIME NULL,
  Vnd_NroVen INT NOT NULL DEFAULT 0
);
