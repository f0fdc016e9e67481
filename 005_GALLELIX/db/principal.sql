-- GALLELIX main database (DSN NOMBREODBC, default GALLELIX): companies, users, permissions,
-- audit and the workstation list. Loaded by crear.sh into an empty database.
-- The tables login and the main menu touch; later work extends this file.
CREATE TABLE empresas (
  nombre varchar(100),
  direccion varchar(200),
  ruc varchar(20),
  estado varchar(50),
  provincia varchar(50),
  ciudad varchar(50),
  telefono varchar(50),
  responsable varchar(100),
  directorio varchar(10),
  fechacreacion datetime,
  horacreacion varchar(20),
  fax varchar(50),
  email varchar(100),
  nombrecomercial varchar(200)
);
CREATE TABLE usuarios (
  usuario varchar(50),
  clave varchar(50),
  tipo varchar(20),
  fechacreacion datetime,
  horainicio varchar(10),
  horafin varchar(10),
  productos int DEFAULT 0,
  compras int DEFAULT 0,
  ventas int DEFAULT 0,
  notaventas int DEFAULT 0,
  notacredito int DEFAULT 0,
  bodegas int DEFAULT 0,
  cuentas int DEFAULT 0,
  transacciones int DEFAULT 0,
  comprobantes int DEFAULT 0,
  herramientas int DEFAULT 0,
  proveedores int DEFAULT 0,
  roles int DEFAULT 0,
  clientes int DEFAULT 0,
  moduloinv int DEFAULT 0,
  moduloven int DEFAULT 0,
  modulobod int DEFAULT 0,
  modulocon int DEFAULT 0,
  repinv int DEFAULT 0,
  repven int DEFAULT 0,
  repcon int DEFAULT 0,
  respaldarinformacion int DEFAULT 0,
  gastos int DEFAULT 0,
  caja int DEFAULT 0,
  bancos int DEFAULT 0,
  sri int DEFAULT 0,
  conciliacion int DEFAULT 0,
  ajustes int DEFAULT 0
);
CREATE TABLE restricciones_por_usuario (
  usuario varchar(50),
  menu varchar(255)
);
CREATE TABLE auditoria (
  id int AUTO_INCREMENT PRIMARY KEY,
  fecha datetime,
  hora varchar(10),
  pc varchar(50),
  directorio varchar(10),
  documento varchar(100),
  accion varchar(255),
  modulo varchar(50),
  usuario varchar(50)
);
CREATE TABLE pcsenred (
  pc varchar(50),
  usuario varchar(50),
  fecha datetime,
  hora varchar(50)
);
-- ==== The rest of the main DB, derived from the code's SQL on NombreCONEXIONUSUARIO / the bare DSN.
CREATE TABLE `mensajes` (
  `destino` VARCHAR(100),
  `mensaje` VARCHAR(500),
  `origen` VARCHAR(100)
);
ALTER TABLE `restricciones_por_usuario` ADD COLUMN IF NOT EXISTS `administrador` VARCHAR(100);
ALTER TABLE `restricciones_por_usuario` ADD COLUMN IF NOT EXISTS `fecha` DATETIME;
