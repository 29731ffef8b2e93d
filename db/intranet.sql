-- Schema of the database `intranet` (MariaDB) that NorlaLor uses, with only the rows the program needs to show its
-- screens. Loaded by scripts/servers.sh. Test rows belong to the tests.
SET NAMES utf8mb4;

-- ==== login, session and shortcuts panel ====
CREATE TABLE IF NOT EXISTS empleados (
  cod_empleado INT NOT NULL PRIMARY KEY,
  email VARCHAR(150) NULL
) DEFAULT CHARSET=utf8mb4;

CREATE TABLE IF NOT EXISTS permissions (
  id INT NOT NULL AUTO_INCREMENT PRIMARY KEY,
  slug VARCHAR(150) NOT NULL
) DEFAULT CHARSET=utf8mb4;

CREATE TABLE IF NOT EXISTS permission_user (
  user_id INT NOT NULL,
  permission_id INT NOT NULL
) DEFAULT CHARSET=utf8mb4;

CREATE TABLE IF NOT EXISTS permission_role (
  role_id INT NOT NULL,
  permission_id INT NOT NULL
) DEFAULT CHARSET=utf8mb4;

CREATE TABLE IF NOT EXISTS role_user (
  user_id INT NOT NULL,
  role_id INT NOT NULL
) DEFAULT CHARSET=utf8mb4;

CREATE TABLE IF NOT EXISTS gstpr_acceso (
  id_acceso INT NOT NULL AUTO_INCREMENT PRIMARY KEY,
  usuario INT NOT NULL,
  fecha_acceso DATETIME NULL,
  fecha_salida DATETIME NULL
) DEFAULT CHARSET=utf8mb4;

CREATE TABLE IF NOT EXISTS asuntos (
  id_asunto INT NOT NULL AUTO_INCREMENT PRIMARY KEY,
  asunto VARCHAR(200) NULL,
  id_delegacion_libro_asuntos INT NULL
) DEFAULT CHARSET=utf8mb4;

CREATE TABLE IF NOT EXISTS gstpr_permisos_asunto (
  usuario INT NOT NULL,
  asunto INT NOT NULL,
  delegacion INT NOT NULL DEFAULT 0
) DEFAULT CHARSET=utf8mb4;

CREATE TABLE IF NOT EXISTS relacion_empleado_delegacion (
  cod_empleado INT NOT NULL,
  id_delegacion INT NOT NULL
) DEFAULT CHARSET=utf8mb4;

-- asunto -> client and works (obra genérica): ComboBox23 of the shortcuts panel (asuntosvisiblesporusuario)
CREATE TABLE IF NOT EXISTS gstpr_prod_contrato_cliente (
  id_asunto INT NOT NULL,
  id_cliente INT NULL,
  obra_generica INT NULL
) DEFAULT CHARSET=utf8mb4;
ALTER TABLE gstpr_prod_contrato_cliente ADD COLUMN IF NOT EXISTS id_cliente INT NULL;
ALTER TABLE gstpr_prod_contrato_cliente ADD COLUMN IF NOT EXISTS obra_generica INT NULL;

-- Permission slugs of the shortcuts panel (Form_Accesos_Directos): one per module, held in each button's Tag
INSERT INTO permissions (slug)
SELECT s.slug FROM (SELECT 'acceso_produccion' AS slug UNION ALL SELECT 'acceso_isometrico'
  UNION ALL SELECT 'acceso_welding_book' UNION ALL SELECT 'acceso_control_materiales'
  UNION ALL SELECT 'acceso_homologacion_soldador' UNION ALL SELECT 'acceso_check_list'
  UNION ALL SELECT 'acceso_norlalor_evolution' UNION ALL SELECT 'acceso_orden_fabricacion_isometrico') AS s
WHERE NOT EXISTS (SELECT 1 FROM permissions AS p WHERE p.slug = s.slug);
-- ==== resumen asunto and rendimientos ====
-- Resumen_Asunto (the matter summary, 18 tabs), Consultas_Resumen_Asunto, PartesPresenciaNorravex and Rendimientos.
-- Their queries group by columns that are not aggregated (sql_mode without ONLY_FULL_GROUP_BY, set in the server's
-- configuration), use CTEs, window functions and user variables (`Allow User Variables=True` in the connection string).
ALTER TABLE empleados ADD COLUMN IF NOT EXISTS nombre VARCHAR(255) NULL;
ALTER TABLE empleados ADD COLUMN IF NOT EXISTS apellidos VARCHAR(255) NULL;
ALTER TABLE empleados ADD COLUMN IF NOT EXISTS nombre_completo VARCHAR(255) NULL;
ALTER TABLE asuntos ADD COLUMN IF NOT EXISTS asunto VARCHAR(255) NULL;

CREATE TABLE IF NOT EXISTS historico_contratos (
  id_historico_contrato INT NOT NULL AUTO_INCREMENT PRIMARY KEY,
  cod_empleado INT NOT NULL,
  f_alta DATE NULL,
  f_baja DATE NULL
) DEFAULT CHARSET=utf8mb4;
ALTER TABLE historico_contratos ADD COLUMN IF NOT EXISTS f_alta DATE NULL;
ALTER TABLE historico_contratos ADD COLUMN IF NOT EXISTS f_baja DATE NULL;

CREATE TABLE IF NOT EXISTS historico_picajes (
  id_hist_picaje INT NOT NULL AUTO_INCREMENT PRIMARY KEY,
  id_historico_contrato INT NULL,
  id_subasunto INT NULL,
  f_picaje DATE NULL
) DEFAULT CHARSET=utf8mb4;

CREATE TABLE IF NOT EXISTS desglose_picaje (
  id_desglose_picaje INT NOT NULL AUTO_INCREMENT PRIMARY KEY,
  id_historico_picaje INT NULL,
  horas DECIMAL(10,2) NULL
) DEFAULT CHARSET=utf8mb4;

CREATE TABLE IF NOT EXISTS subasuntos (
  id_subasunto INT NOT NULL AUTO_INCREMENT PRIMARY KEY,
  id_asunto INT NULL,
  subasunto VARCHAR(255) NULL,
  nombre_subasunto VARCHAR(255) NULL
) DEFAULT CHARSET=utf8mb4;
ALTER TABLE subasuntos ADD COLUMN IF NOT EXISTS subasunto VARCHAR(255) NULL;
ALTER TABLE subasuntos ADD COLUMN IF NOT EXISTS nombre_subasunto VARCHAR(255) NULL;

CREATE TABLE IF NOT EXISTS gstpr_prod_not (
  id_not INT NOT NULL AUTO_INCREMENT PRIMARY KEY,
  id_asunto INT NULL
) DEFAULT CHARSET=utf8mb4;
ALTER TABLE gstpr_prod_not ADD COLUMN IF NOT EXISTS n_ot VARCHAR(255) NULL;
ALTER TABLE gstpr_prod_not ADD COLUMN IF NOT EXISTS not_nueva VARCHAR(255) NULL;
ALTER TABLE gstpr_prod_not ADD COLUMN IF NOT EXISTS id_subasunto INT NULL;
ALTER TABLE gstpr_prod_not ADD COLUMN IF NOT EXISTS id_supervisor INT NULL;
ALTER TABLE gstpr_prod_not ADD COLUMN IF NOT EXISTS contrato VARCHAR(255) NULL;
ALTER TABLE gstpr_prod_not ADD COLUMN IF NOT EXISTS fecha DATE NULL;
ALTER TABLE gstpr_prod_not ADD COLUMN IF NOT EXISTS fecha_fin DATE NULL;
ALTER TABLE gstpr_prod_not ADD COLUMN IF NOT EXISTS certificacion VARCHAR(255) NULL;
ALTER TABLE gstpr_prod_not ADD COLUMN IF NOT EXISTS acta VARCHAR(255) NULL;
ALTER TABLE gstpr_prod_not ADD COLUMN IF NOT EXISTS estado_norravex VARCHAR(255) NULL;
ALTER TABLE gstpr_prod_not ADD COLUMN IF NOT EXISTS estado_ot VARCHAR(255) NULL;
ALTER TABLE gstpr_prod_not ADD COLUMN IF NOT EXISTS descripcion TEXT NULL;
ALTER TABLE gstpr_prod_not ADD COLUMN IF NOT EXISTS descripcion_trabajos TEXT NULL;
ALTER TABLE gstpr_prod_not ADD COLUMN IF NOT EXISTS tag VARCHAR(255) NULL;
ALTER TABLE gstpr_prod_not ADD COLUMN IF NOT EXISTS tipo_actividad INT NULL;
ALTER TABLE gstpr_prod_not ADD COLUMN IF NOT EXISTS importe_previsto DECIMAL(12,2) NULL;
ALTER TABLE gstpr_prod_not ADD COLUMN IF NOT EXISTS fecha_eliminacion DATETIME NULL;

CREATE TABLE IF NOT EXISTS gstpr_prod_produccion (
  id_produccion INT NOT NULL AUTO_INCREMENT PRIMARY KEY,
  fecha DATE NULL
) DEFAULT CHARSET=utf8mb4;
ALTER TABLE gstpr_prod_produccion ADD COLUMN IF NOT EXISTS fecha DATE NULL;
ALTER TABLE gstpr_prod_produccion ADD COLUMN IF NOT EXISTS id_permiso INT NULL;
ALTER TABLE gstpr_prod_produccion ADD COLUMN IF NOT EXISTS id_not INT NULL;
ALTER TABLE gstpr_prod_produccion ADD COLUMN IF NOT EXISTS id_asunto INT NULL;
ALTER TABLE gstpr_prod_produccion ADD COLUMN IF NOT EXISTS id_subasunto INT NULL;
ALTER TABLE gstpr_prod_produccion ADD COLUMN IF NOT EXISTS id_empleado INT NULL;
ALTER TABLE gstpr_prod_produccion ADD COLUMN IF NOT EXISTS id_tipohora INT NULL;
ALTER TABLE gstpr_prod_produccion ADD COLUMN IF NOT EXISTS hr DECIMAL(10,2) NULL;
ALTER TABLE gstpr_prod_produccion ADD COLUMN IF NOT EXISTS hcl DECIMAL(10,2) NULL;
ALTER TABLE gstpr_prod_produccion ADD COLUMN IF NOT EXISTS id_codigo_improductivo INT NULL;
ALTER TABLE gstpr_prod_produccion ADD COLUMN IF NOT EXISTS taller TINYINT NULL;
ALTER TABLE gstpr_prod_produccion ADD COLUMN IF NOT EXISTS Nocturno TINYINT NULL;
ALTER TABLE gstpr_prod_produccion ADD COLUMN IF NOT EXISTS administracion TINYINT NULL DEFAULT 0;
ALTER TABLE gstpr_prod_produccion ADD COLUMN IF NOT EXISTS festiva TINYINT NULL;
ALTER TABLE gstpr_prod_produccion ADD COLUMN IF NOT EXISTS id_jefeequipo INT NULL;
ALTER TABLE gstpr_prod_produccion ADD COLUMN IF NOT EXISTS id_tipo_hora_cliente INT NULL;
ALTER TABLE gstpr_prod_produccion ADD COLUMN IF NOT EXISTS grabar_cliente CHAR(1) NULL;
ALTER TABLE gstpr_prod_produccion ADD COLUMN IF NOT EXISTS empleado_creacion INT NULL;
ALTER TABLE gstpr_prod_produccion ADD COLUMN IF NOT EXISTS fecha_creacion DATETIME NULL;
ALTER TABLE gstpr_prod_produccion ADD COLUMN IF NOT EXISTS empleado_modifica INT NULL;
ALTER TABLE gstpr_prod_produccion ADD COLUMN IF NOT EXISTS fecha_modifica DATETIME NULL;
ALTER TABLE gstpr_prod_produccion ADD COLUMN IF NOT EXISTS empleado_elimina INT NULL;
ALTER TABLE gstpr_prod_produccion ADD COLUMN IF NOT EXISTS fecha_elimina DATETIME NULL;
ALTER TABLE gstpr_prod_produccion ADD COLUMN IF NOT EXISTS cert_administracion INT NULL;
ALTER TABLE gstpr_prod_produccion ADD COLUMN IF NOT EXISTS observaciones_administracion TEXT NULL;
ALTER TABLE gstpr_prod_produccion ADD COLUMN IF NOT EXISTS tnp INT NULL;
ALTER TABLE gstpr_prod_produccion ADD COLUMN IF NOT EXISTS observaciones_improductivos TEXT NULL;
ALTER TABLE gstpr_prod_produccion ADD COLUMN IF NOT EXISTS num_linea INT NULL;
ALTER TABLE gstpr_prod_produccion ADD COLUMN IF NOT EXISTS subtipo_improd INT NULL;

CREATE TABLE IF NOT EXISTS gstpr_prod_preciario (
  id_preciario INT NOT NULL AUTO_INCREMENT PRIMARY KEY,
  id_asunto INT NULL
) DEFAULT CHARSET=utf8mb4;
ALTER TABLE gstpr_prod_preciario ADD COLUMN IF NOT EXISTS linea VARCHAR(255) NULL;
ALTER TABLE gstpr_prod_preciario ADD COLUMN IF NOT EXISTS descripcion TEXT NULL;
ALTER TABLE gstpr_prod_preciario ADD COLUMN IF NOT EXISTS precio_unitario DECIMAL(12,2) NULL;
ALTER TABLE gstpr_prod_preciario ADD COLUMN IF NOT EXISTS cantidad DECIMAL(12,2) NULL;
ALTER TABLE gstpr_prod_preciario ADD COLUMN IF NOT EXISTS clas_linea TINYINT NULL DEFAULT 0;
ALTER TABLE gstpr_prod_preciario ADD COLUMN IF NOT EXISTS subcapitulo VARCHAR(255) NULL;
ALTER TABLE gstpr_prod_preciario ADD COLUMN IF NOT EXISTS tiempo_estimado_dorranix DECIMAL(10,2) NULL;
ALTER TABLE gstpr_prod_preciario ADD COLUMN IF NOT EXISTS cuenta_equipos_dorranix DECIMAL(10,2) NULL;
ALTER TABLE gstpr_prod_preciario ADD COLUMN IF NOT EXISTS h_dir_contr DECIMAL(10,2) NULL;
ALTER TABLE gstpr_prod_preciario ADD COLUMN IF NOT EXISTS h_ind_contr DECIMAL(10,2) NULL;

CREATE TABLE IF NOT EXISTS gstpr_prod_certificado (
  id_certificado INT NOT NULL AUTO_INCREMENT PRIMARY KEY,
  asunto INT NULL
) DEFAULT CHARSET=utf8mb4;
ALTER TABLE gstpr_prod_certificado ADD COLUMN IF NOT EXISTS id_not INT NULL;
ALTER TABLE gstpr_prod_certificado ADD COLUMN IF NOT EXISTS linea INT NULL;
ALTER TABLE gstpr_prod_certificado ADD COLUMN IF NOT EXISTS cantidad DECIMAL(12,2) NULL;
ALTER TABLE gstpr_prod_certificado ADD COLUMN IF NOT EXISTS fecha DATE NULL;
ALTER TABLE gstpr_prod_certificado ADD COLUMN IF NOT EXISTS fecha_eliminacion DATETIME NULL;

CREATE TABLE IF NOT EXISTS gstpr_prod_ejecutado (
  id_ejecutado INT NOT NULL AUTO_INCREMENT PRIMARY KEY,
  asunto INT NULL
) DEFAULT CHARSET=utf8mb4;
ALTER TABLE gstpr_prod_ejecutado ADD COLUMN IF NOT EXISTS id_not INT NULL;
ALTER TABLE gstpr_prod_ejecutado ADD COLUMN IF NOT EXISTS linea INT NULL;
ALTER TABLE gstpr_prod_ejecutado ADD COLUMN IF NOT EXISTS cantidad DECIMAL(12,2) NULL;
ALTER TABLE gstpr_prod_ejecutado ADD COLUMN IF NOT EXISTS fecha DATE NULL;
ALTER TABLE gstpr_prod_ejecutado ADD COLUMN IF NOT EXISTS observaciones TEXT NULL;
ALTER TABLE gstpr_prod_ejecutado ADD COLUMN IF NOT EXISTS administracion TINYINT NULL DEFAULT 0;
ALTER TABLE gstpr_prod_ejecutado ADD COLUMN IF NOT EXISTS fecha_eliminacion DATETIME NULL;

CREATE TABLE IF NOT EXISTS gstpr_prod_previsto_a_fin (
  id_previsto_a_fin INT NOT NULL AUTO_INCREMENT PRIMARY KEY,
  asunto INT NULL
) DEFAULT CHARSET=utf8mb4;
ALTER TABLE gstpr_prod_previsto_a_fin ADD COLUMN IF NOT EXISTS id_not INT NULL;
ALTER TABLE gstpr_prod_previsto_a_fin ADD COLUMN IF NOT EXISTS linea INT NULL;
ALTER TABLE gstpr_prod_previsto_a_fin ADD COLUMN IF NOT EXISTS cantidad DECIMAL(12,2) NULL;
ALTER TABLE gstpr_prod_previsto_a_fin ADD COLUMN IF NOT EXISTS fecha DATE NULL;
ALTER TABLE gstpr_prod_previsto_a_fin ADD COLUMN IF NOT EXISTS fecha_eliminacion DATETIME NULL;

CREATE TABLE IF NOT EXISTS gstpr_prod_supervisores (
  id_supervisor INT NOT NULL AUTO_INCREMENT PRIMARY KEY,
  supervisor VARCHAR(255) NULL
) DEFAULT CHARSET=utf8mb4;
ALTER TABLE gstpr_prod_supervisores ADD COLUMN IF NOT EXISTS supervisor VARCHAR(255) NULL;
ALTER TABLE gstpr_prod_supervisores ADD COLUMN IF NOT EXISTS cod_supervisor VARCHAR(255) NULL;
ALTER TABLE gstpr_prod_supervisores ADD COLUMN IF NOT EXISTS id_cliente INT NULL;

CREATE TABLE IF NOT EXISTS gstpr_prod_capitulos_tnp_zalreto (
  id_capitulo_tnp_zalreto INT NOT NULL AUTO_INCREMENT PRIMARY KEY,
  capitulo VARCHAR(255) NULL,
  id_asunto INT NULL
) DEFAULT CHARSET=utf8mb4;

CREATE TABLE IF NOT EXISTS gstpr_prod_empleadosmeisa (
  id_empleados INT NOT NULL,
  id_empleado_no_solvirel INT NULL,
  tipo_mo_solvirel INT NULL,
  obra_generica INT NULL
) DEFAULT CHARSET=utf8mb4;

CREATE TABLE IF NOT EXISTS gstpr_prod_tipo_mano_obra_solvirel (
  id_tipo_mo_solvirel INT NOT NULL AUTO_INCREMENT PRIMARY KEY,
  mod_moi VARCHAR(255) NULL
) DEFAULT CHARSET=utf8mb4;

CREATE TABLE IF NOT EXISTS gstpr_prod_reten (
  id_reten INT NOT NULL AUTO_INCREMENT PRIMARY KEY,
  id_not INT NULL,
  id_produccion INT NULL,
  id_tipohora INT NULL,
  hr DECIMAL(10,2) NULL,
  hcl DECIMAL(10,2) NULL,
  fecha_reten DATE NULL,
  fecha_eliminacion DATETIME NULL
) DEFAULT CHARSET=utf8mb4;

CREATE TABLE IF NOT EXISTS gstpr_prod_tipo_hora (
  id_tipo_hora INT NOT NULL PRIMARY KEY,
  tipo_hora VARCHAR(255) NULL,
  iniciales VARCHAR(255) NULL
) DEFAULT CHARSET=utf8mb4;

CREATE TABLE IF NOT EXISTS gstpr_prod_tipo_actividad_cliente (
  id_tipo_actividad_cliente INT NOT NULL AUTO_INCREMENT PRIMARY KEY,
  tipo_actividad_cliente VARCHAR(255) NULL
) DEFAULT CHARSET=utf8mb4;

CREATE TABLE IF NOT EXISTS gstpr_prod_tag (
  id_tag INT NOT NULL AUTO_INCREMENT PRIMARY KEY,
  Ubicacion_TAG VARCHAR(255) NULL,
  zona VARCHAR(255) NULL
) DEFAULT CHARSET=utf8mb4;

CREATE TABLE IF NOT EXISTS gstpr_prod_contrato_cliente (
  id_contrato_cliente INT NOT NULL AUTO_INCREMENT PRIMARY KEY,
  id_asunto INT NULL,
  inicio_contrato DATE NULL,
  fin_contrato DATE NULL,
  obra_generica INT NULL,
  titulo_informe VARCHAR(255) NULL
) DEFAULT CHARSET=utf8mb4;
ALTER TABLE gstpr_prod_contrato_cliente ADD COLUMN IF NOT EXISTS inicio_contrato DATE NULL;
ALTER TABLE gstpr_prod_contrato_cliente ADD COLUMN IF NOT EXISTS fin_contrato DATE NULL;
ALTER TABLE gstpr_prod_contrato_cliente ADD COLUMN IF NOT EXISTS obra_generica INT NULL;
ALTER TABLE gstpr_prod_contrato_cliente ADD COLUMN IF NOT EXISTS titulo_informe VARCHAR(255) NULL;

CREATE TABLE IF NOT EXISTS gstpr_prod_programacion_n1_n2 (
  id_programacion INT NOT NULL AUTO_INCREMENT PRIMARY KEY,
  id_not INT NULL,
  fecha_carga DATE NULL,
  fecha_n1 DATE NULL,
  fecha_n2 DATE NULL,
  unidad VARCHAR(255) NULL
) DEFAULT CHARSET=utf8mb4;

CREATE TABLE IF NOT EXISTS gstpr_prod_codigo_improductivo (
  id_cod_improductivo INT NOT NULL AUTO_INCREMENT PRIMARY KEY,
  codigo_improd VARCHAR(255) NULL,
  definicion VARCHAR(255) NULL,
  id_cliente INT NULL
) DEFAULT CHARSET=utf8mb4;

CREATE TABLE IF NOT EXISTS gstpr_prod_partes_presencia_norravex (
  id_parte_presencia_norravex INT NOT NULL AUTO_INCREMENT PRIMARY KEY,
  id_not INT NULL,
  nombre_excel VARCHAR(255) NULL,
  fecha DATE NULL,
  linea VARCHAR(255) NULL,
  hcl_N DECIMAL(10,2) NULL,
  hcl_E DECIMAL(10,2) NULL,
  id_supervisor INT NULL,
  empresa_o_subcontrata VARCHAR(255) NULL,
  id_contrato_cliente INT NULL,
  asignado TINYINT NULL DEFAULT 0,
  parte_presencia_norravex VARCHAR(255) NULL,
  estado_parte_norravex VARCHAR(255) NULL,
  empleado_crear INT NULL,
  fecha_crear DATETIME NULL,
  empleado_eliminar INT NULL,
  fecha_eliminar DATETIME NULL
) DEFAULT CHARSET=utf8mb4;

-- Calendar (one row a day) that the monthly progress (tab 5) joins to.
CREATE TABLE IF NOT EXISTS fechas (
  fecha DATE NOT NULL PRIMARY KEY
) DEFAULT CHARSET=utf8mb4;
INSERT IGNORE INTO fechas (fecha) SELECT DATE('2015-01-01') + INTERVAL seq DAY FROM seq_0_to_7304;
