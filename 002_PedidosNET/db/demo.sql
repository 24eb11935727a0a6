-- PedidosNET demo data (load after schema.sql).
-- Users (login by Vnd_NroVen or NroDoc), every password is 1234, stored as SHA1(MD5('1234')):
--   100  GARCIA ANA        DNI 20100100  gerente (1)
--   200  LOPEZ BEATRIZ     DNI 22200200  distribuidor (2)
--   300  MARTINEZ CARLOS   DNI 23300300  distribuidor (2)
--   201  PEREZ DIANA       DNI 25201201  lider (3), distribucion 200
--   202  SOSA ELENA        DNI 26202202  lider (3), distribucion 200
--   1001 ACOSTA FLORENCIA, 1002 BENITEZ GABRIELA, 1005 ESPINOZA JULIA  revendedores (4) of lider 201
--   1003 CASTRO HILDA (lider 202), 1004 DIAZ IRENE (distribuidor 300 as lider)
-- Open period: 103 (DICIEMBRE 2026).

INSERT INTO nivel_vendedor VALUES (1,'GERENTE'),(2,'DISTRIBUIDOR'),(3,'LIDER'),(4,'REVENDEDOR');

INSERT INTO provincia VALUES (12,'SANTA FE'),(13,'CORDOBA'),(16,'BUENOS AIRES'),(17,'CABA');
INSERT INTO localidad VALUES (12,1,'ROSARIO'),(12,2,'SANTA FE'),(13,1,'CORDOBA'),(16,1,'LA PLATA');

INSERT INTO rangoperiodo VALUES
 (101,'2026-10-01','2026-10-31','OCTUBRE',2026,'OCTUBRE 2026'),
 (102,'2026-11-01','2026-11-30','NOVIEMBRE',2026,'NOVIEMBRE 2026'),
 (103,'2026-12-01',NULL,'DICIEMBRE',2026,'DICIEMBRE 2026');

INSERT INTO parametros VALUES (1,6,0,0);

INSERT INTO clientes (Vnd_NroVen,Nv_id,Vnd_Ape,Vnd_Nom,TipoDoc,NroDoc,NroVenGer,NroVenDis,NroVenLid,Vnd_NroVen_Ini,
  NumPer,Vnd_FecIngr,Vnd_FecNac,Sexo,Prv_id,Loc_id,Loc_Desc,Vnd_Direcc,Vnd_TE,Vnd_Mail,pass_base,pass_ingr) VALUES
 (100,1,'GARCIA','ANA','DNI',20100100,100,100,100,0,101,'2020-03-01','1970-01-15','F',12,1,'ROSARIO','SAN MARTIN 100','341-4000100','ana@demo.example',SHA1(MD5('1234')),SHA1(MD5('1234'))),
 (200,2,'LOPEZ','BEATRIZ','DNI',22200200,100,200,200,100,101,'2021-05-10','1975-12-03','F',12,1,'ROSARIO','CORDOBA 200','341-4000200','',SHA1(MD5('1234')),SHA1(MD5('1234'))),
 (300,2,'MARTINEZ','CARLOS','DNI',23300300,100,300,300,100,101,'2021-08-20','1980-06-20','M',13,1,'CORDOBA','COLON 300','351-4000300','',SHA1(MD5('1234')),SHA1(MD5('1234'))),
 (201,3,'PEREZ','DIANA','DNI',25201201,100,200,201,200,101,'2022-02-01','1985-12-24','F',12,1,'ROSARIO','MITRE 201','','',SHA1(MD5('1234')),SHA1(MD5('1234'))),
 (202,3,'SOSA','ELENA','DNI',26202202,100,200,202,200,101,'2022-04-15','1988-04-10','F',12,2,'SANTA FE','RIVADAVIA 202','','',SHA1(MD5('1234')),SHA1(MD5('1234'))),
 (1001,4,'ACOSTA','FLORENCIA','DNI',30001001,100,200,201,201,102,'2026-11-05','1990-12-05','F',12,1,'ROSARIO','URQUIZA 1001','','',SHA1(MD5('1234')),SHA1(MD5('1234'))),
 (1002,4,'BENITEZ','GABRIELA','DNI',30001002,100,200,201,201,102,'2026-11-12','1992-07-18','F',12,1,'ROSARIO','PELLEGRINI 1002','','',SHA1(MD5('1234')),SHA1(MD5('1234'))),
 (1003,4,'CASTRO','HILDA','DNI',30001003,100,200,202,201,103,'2026-12-02','1995-03-30','F',12,2,'SANTA FE','BELGRANO 1003','','',SHA1(MD5('1234')),SHA1(MD5('1234'))),
 (1004,4,'DIAZ','IRENE','DNI',30001004,100,300,300,300,101,'2026-10-20','1993-12-11','F',13,1,'CORDOBA','SARMIENTO 1004','','',SHA1(MD5('1234')),SHA1(MD5('1234'))),
 (1005,4,'ESPINOZA','JULIA','DNI',30001005,100,200,201,1001,103,'2026-12-03','1998-09-02','F',12,1,'ROSARIO','LAPRIDA 1005','','',SHA1(MD5('1234')),SHA1(MD5('1234')));

-- Document values of each upline level, copied from the referenced client.
UPDATE clientes c JOIN clientes g ON g.Vnd_NroVen = c.NroVenGer SET c.TipoDocGer = g.TipoDoc, c.NroDocGer = g.NroDoc;
UPDATE clientes c JOIN clientes d ON d.Vnd_NroVen = c.NroVenDis SET c.TipoDocDis = d.TipoDoc, c.NroDocDis = d.NroDoc;
UPDATE clientes c JOIN clientes l ON l.Vnd_NroVen = c.NroVenLid SET c.TipoDocLid = l.TipoDoc, c.NroDocLid = l.NroDoc;
UPDATE clientes c JOIN clientes i ON i.Vnd_NroVen = c.Vnd_NroVen_Ini SET c.TipoDocIni = i.TipoDoc, c.NroDocIni = i.NroDoc;

INSERT INTO tipopedido VALUES (1,'INDUMENTARIA','TALLE',0),(4,'SEMIJOYAS','',1),(6,'RELOJES','',0),(20,'PERFUMERIA','',0);

-- Art_id prefixes per type (see ModAdo.CargarPrefijos): IN, SJ/OF, RLJ, P.
INSERT INTO articulo (Art_id,Tp_id,Art_Desc,Art_Precio,Cat_id,Und50,Art_CatLg,art_esoferta) VALUES
 ('IN001',1,'REMERA ALGODON',2500,1,0,'12',0),
 ('IN002',1,'CALZA DEPORTIVA',3200,1,0,'13',0),
 ('SJ001',4,'AROS PLATA',1200,2,1,'20',0),
 ('SJ002',4,'COLLAR DORADO',1500,2,1,'21',0),
 ('SJ003',4,'PULSERA ACERO',900,2,1,'22',0),
 ('SJ004',4,'ANILLO CIRCON',1800,2,0,'23',0),
 ('OF001',4,'ESTUCHE REGALO OFERTA',500,2,0,'30',1),
 ('RLJ01',6,'RELOJ DAMA',5000,3,0,'40',0),
 ('RLJ02',6,'RELOJ HOMBRE',5500,3,0,'41',0),
 ('P1001',20,'PERFUME FLORAL',4000,4,0,'50',0);

INSERT INTO articreloj VALUES ('SJ002','RLJ01',3000);

INSERT INTO premio VALUES ('REM01','REMERA DE REGALO',100),('BOLSO','BOLSO MATERO',250),('PLANCHA','PLANCHA DE PELO',400);
INSERT INTO premiodisponiblepedido (NumPer,Pre_Codigo,Pre_Desc,Unidades) VALUES
 (103,'REMS','REMERA PROMO TALLE S',12),(103,'REMM','REMERA PROMO TALLE M',12);
INSERT INTO puntoscliente VALUES (201,300),(1001,500),(1002,150),(1003,80);
INSERT INTO solicitudpremio (numper,vnd_nroven,nropaq,pre_codigo,cantidad,prom_id,art_id) VALUES (103,1001,0,'REM01',1,0,'');

-- One semijoya order of the open period (group 1), not yet packaged.
INSERT INTO pedido (pd_id,tp_id,vnd_nroven,tipodoc,nrodoc,pd_fecha,pd_canart,pd_porcdesc,pd_obs,nrovenger,nrovendis,nrovenlid,
  nv_id,codund50,numper,nropaq) VALUES (1,4,1001,'DNI',30001001,'2026-12-05',8,0,'',100,200,201,4,'SJ003',103,0);
INSERT INTO item_pedido (pd_id,art_id,pd_cant,art_precio) VALUES (1,'SJ001',4,1200),(1,'SJ002',4,1500);
INSERT INTO grupopedido VALUES (1,1);
