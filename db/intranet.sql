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

-- ==== norlalor_evolution (wm) ====
-- Welding-management shell: ribbon, elements and characteristics (fixed rows the shell needs), the wm element,
-- state and characteristic tables, fabrication orders, NDT requirements and documents.
CREATE TABLE IF NOT EXISTS gstpr_wm_menu_principal_form (
  id_menu INT NOT NULL AUTO_INCREMENT PRIMARY KEY,
  cod_menu VARCHAR(50) NOT NULL,
  tag_visibles VARCHAR(100) NOT NULL DEFAULT '0'
) DEFAULT CHARSET=utf8mb4;

CREATE TABLE IF NOT EXISTS gstpr_wm_menu_submenu_form (
  id_submenu INT NOT NULL AUTO_INCREMENT PRIMARY KEY,
  id_menu INT NOT NULL,
  cod_submenu VARCHAR(50) NOT NULL,
  tag INT NOT NULL DEFAULT 0,
  image_button VARCHAR(50) NOT NULL DEFAULT '',
  ordinal INT NOT NULL DEFAULT 0
) DEFAULT CHARSET=utf8mb4;

CREATE TABLE IF NOT EXISTS gstpr_wm_elementos_generales (
  id_elemento_general INT NOT NULL PRIMARY KEY,
  cod_elemento_general VARCHAR(60) NULL,
  tag_texto VARCHAR(100) NOT NULL,
  addhandler_metodo VARCHAR(100) NULL,
  addhandler_clase VARCHAR(100) NULL,
  formato_dtg_metodo INT NOT NULL DEFAULT 0,
  formato_dtg_clase INT NOT NULL DEFAULT 0,
  id_elemento_general_del_secundario INT NOT NULL DEFAULT 0,
  tabla_caracteristicas VARCHAR(100) NULL,
  campo_id VARCHAR(60) NULL,
  tabla_estados VARCHAR(100) NULL,
  elemento_general_del_secundario VARCHAR(60) NULL
) DEFAULT CHARSET=utf8mb4;

CREATE TABLE IF NOT EXISTS gstpr_wm_caracteristicas (
  id_caracteristica INT NOT NULL AUTO_INCREMENT PRIMARY KEY,
  id_elemento_general INT NOT NULL,
  id_tipo_caracteristica INT NOT NULL DEFAULT 1,
  orden INT NOT NULL DEFAULT 0,
  cod_caracteristica VARCHAR(60) NOT NULL,
  id_cuadro_herramienta INT NOT NULL DEFAULT 2,
  tabla_caracteristica VARCHAR(100) NULL,
  campoid VARCHAR(60) NULL,
  campo_nombre VARCHAR(60) NULL,
  filtro_asunto INT NOT NULL DEFAULT 0,
  filtro_isometrico INT NOT NULL DEFAULT 0,
  addhandler VARCHAR(100) NULL
) DEFAULT CHARSET=utf8mb4;

CREATE TABLE IF NOT EXISTS gstpr_wm_button (
  id_button INT NOT NULL AUTO_INCREMENT PRIMARY KEY,
  id_elemento_general INT NOT NULL,
  name_button VARCHAR(60) NOT NULL,
  cod_button VARCHAR(60) NOT NULL,
  addhandler VARCHAR(100) NOT NULL,
  fila INT NOT NULL DEFAULT 0,
  columna INT NOT NULL DEFAULT 0
) DEFAULT CHARSET=utf8mb4;

CREATE TABLE IF NOT EXISTS gstpr_wm_isometricos (
  id_isometrico INT NOT NULL AUTO_INCREMENT PRIMARY KEY, cod_isometrico VARCHAR(100) NOT NULL, id_asunto INT NULL,
  f_crear DATETIME NULL, e_crear INT NULL, f_eliminar DATETIME NULL, e_eliminar INT NULL
) DEFAULT CHARSET=utf8mb4;
CREATE TABLE IF NOT EXISTS gstpr_wm_circuitos (
  id_circuito INT NOT NULL AUTO_INCREMENT PRIMARY KEY, cod_circuito VARCHAR(100) NOT NULL, id_asunto INT NULL,
  f_crear DATETIME NULL, e_crear INT NULL, f_eliminar DATETIME NULL, e_eliminar INT NULL
) DEFAULT CHARSET=utf8mb4;
CREATE TABLE IF NOT EXISTS gstpr_wm_tramos (
  id_tramo INT NOT NULL AUTO_INCREMENT PRIMARY KEY, cod_tramo VARCHAR(100) NOT NULL, id_isometrico INT NULL,
  f_crear DATETIME NULL, e_crear INT NULL, f_eliminar DATETIME NULL, e_eliminar INT NULL
) DEFAULT CHARSET=utf8mb4;
CREATE TABLE IF NOT EXISTS gstpr_wm_uniones (
  id_union INT NOT NULL AUTO_INCREMENT PRIMARY KEY, cod_union VARCHAR(100) NOT NULL, id_isometrico INT NULL,
  id_circuito INT NULL, id_tramo INT NULL,
  f_crear DATETIME NULL, e_crear INT NULL, f_eliminar DATETIME NULL, e_eliminar INT NULL
) DEFAULT CHARSET=utf8mb4;
CREATE TABLE IF NOT EXISTS gstpr_wm_ordenes_fabricacion (
  id_orden_fabricacion INT NOT NULL AUTO_INCREMENT PRIMARY KEY, cod_orden_fabricacion VARCHAR(100) NOT NULL, id_asunto INT NULL,
  f_crear DATETIME NULL, e_crear INT NULL, f_eliminar DATETIME NULL, e_eliminar INT NULL
) DEFAULT CHARSET=utf8mb4;
CREATE TABLE IF NOT EXISTS gstpr_wm_pintura (
  id_pintura INT NOT NULL AUTO_INCREMENT PRIMARY KEY, cod_pintura VARCHAR(100) NOT NULL, id_asunto INT NULL,
  f_crear DATETIME NULL, e_crear INT NULL, f_eliminar DATETIME NULL, e_eliminar INT NULL
) DEFAULT CHARSET=utf8mb4;
CREATE TABLE IF NOT EXISTS gstpr_wm_tratamiento_termico (
  id_tratamiento_termico INT NOT NULL AUTO_INCREMENT PRIMARY KEY, cod_tratamiento_termico VARCHAR(100) NOT NULL, id_asunto INT NULL,
  f_crear DATETIME NULL, e_crear INT NULL, f_eliminar DATETIME NULL, e_eliminar INT NULL
) DEFAULT CHARSET=utf8mb4;

-- State rows of each element (the latest row not deleted is the current state)
CREATE TABLE IF NOT EXISTS gstpr_wm_datos_estados_isometrico (
  id_estado_isometrico INT NOT NULL AUTO_INCREMENT PRIMARY KEY, id_isometrico INT NOT NULL,
  id_estado_activo INT NULL, id_estado_fabricacion INT NULL, id_estado_ensayo INT NULL,
  f_estado_activo DATETIME NULL, f_estado_fabricacion DATETIME NULL, f_estado_ensayo DATETIME NULL,
  f_crear DATETIME NULL, e_crear INT NULL, f_eliminar DATETIME NULL, e_eliminar INT NULL
) DEFAULT CHARSET=utf8mb4;
CREATE TABLE IF NOT EXISTS gstpr_wm_datos_estados_circuito (
  id_estado_circuito INT NOT NULL AUTO_INCREMENT PRIMARY KEY, id_circuito INT NOT NULL,
  id_estado_activo INT NULL, id_estado_fabricacion INT NULL, id_estado_ensayo INT NULL,
  f_estado_activo DATETIME NULL, f_estado_fabricacion DATETIME NULL, f_estado_ensayo DATETIME NULL,
  f_crear DATETIME NULL, e_crear INT NULL, f_eliminar DATETIME NULL, e_eliminar INT NULL
) DEFAULT CHARSET=utf8mb4;
CREATE TABLE IF NOT EXISTS gstpr_wm_datos_estados_tramo (
  id_estado_tramo INT NOT NULL AUTO_INCREMENT PRIMARY KEY, id_tramo INT NOT NULL,
  id_estado_activo INT NULL, id_estado_fabricacion INT NULL, id_estado_ensayo INT NULL,
  f_estado_activo DATETIME NULL, f_estado_fabricacion DATETIME NULL, f_estado_ensayo DATETIME NULL,
  f_crear DATETIME NULL, e_crear INT NULL, f_eliminar DATETIME NULL, e_eliminar INT NULL
) DEFAULT CHARSET=utf8mb4;
CREATE TABLE IF NOT EXISTS gstpr_wm_datos_estados_union (
  id_estado_union INT NOT NULL AUTO_INCREMENT PRIMARY KEY, id_union INT NOT NULL,
  id_estado_activo INT NULL, id_estado_fabricacion INT NULL, id_estado_ensayo INT NULL,
  f_estado_activo DATETIME NULL, f_estado_fabricacion DATETIME NULL, f_estado_ensayo DATETIME NULL,
  f_crear DATETIME NULL, e_crear INT NULL, f_eliminar DATETIME NULL, e_eliminar INT NULL
) DEFAULT CHARSET=utf8mb4;
CREATE TABLE IF NOT EXISTS gstpr_wm_datos_estados_orden_fabricacion (
  id_estado_orden_fabricacion INT NOT NULL AUTO_INCREMENT PRIMARY KEY, id_orden_fabricacion INT NOT NULL,
  id_estado_activo INT NULL, id_estado_fabricacion INT NULL, id_estado_ensayo INT NULL,
  f_estado_activo DATETIME NULL, f_estado_fabricacion DATETIME NULL, f_estado_ensayo DATETIME NULL,
  f_crear DATETIME NULL, e_crear INT NULL, f_eliminar DATETIME NULL, e_eliminar INT NULL
) DEFAULT CHARSET=utf8mb4;
CREATE TABLE IF NOT EXISTS gstpr_wm_datos_estados_pintura (
  id_dato_estado_pintura INT NOT NULL AUTO_INCREMENT PRIMARY KEY, id_tramo INT NOT NULL, id_estado_pintura INT NULL,
  f_estado_pintura DATETIME NULL, f_crear DATETIME NULL, e_crear INT NULL, f_eliminar DATETIME NULL, e_eliminar INT NULL
) DEFAULT CHARSET=utf8mb4;
CREATE TABLE IF NOT EXISTS gstpr_wm_datos_estados_tratamiento_termico (
  id_dato_estado_tratamiento_termico INT NOT NULL AUTO_INCREMENT PRIMARY KEY, id_tramo INT NOT NULL, id_estado_tratamiento_termico INT NULL,
  f_estado_tratamiento_termico DATETIME NULL, f_crear DATETIME NULL, e_crear INT NULL, f_eliminar DATETIME NULL, e_eliminar INT NULL
) DEFAULT CHARSET=utf8mb4;

CREATE TABLE IF NOT EXISTS gstpr_wm_estados_activos (
  id_estado_activo INT NOT NULL PRIMARY KEY, cod_estado_activo VARCHAR(60) NOT NULL
) DEFAULT CHARSET=utf8mb4;
CREATE TABLE IF NOT EXISTS gstpr_wm_estados_fabricacion (
  id_estado_fabricacion INT NOT NULL PRIMARY KEY, cod_estado_fabricacion VARCHAR(60) NOT NULL
) DEFAULT CHARSET=utf8mb4;
CREATE TABLE IF NOT EXISTS gstpr_wm_estados_ensayos (
  id_estado_ensayo INT NOT NULL PRIMARY KEY, cod_estado_ensayo VARCHAR(60) NOT NULL
) DEFAULT CHARSET=utf8mb4;
CREATE TABLE IF NOT EXISTS gstpr_wm_estados_pintura (
  id_estado_pintura INT NOT NULL PRIMARY KEY, cod_estado_pintura VARCHAR(60) NOT NULL
) DEFAULT CHARSET=utf8mb4;
CREATE TABLE IF NOT EXISTS gstpr_wm_estados_tratamiento_termico (
  id_estado_tratamiento_termico INT NOT NULL PRIMARY KEY, cod_estado_tratamiento_termico VARCHAR(60) NOT NULL
) DEFAULT CHARSET=utf8mb4;

-- Characteristic values of each element (written by InsertNorlalorWeldingBook.wm_anadir_caracteristicas)
CREATE TABLE IF NOT EXISTS gstpr_wm_datos_caracteristicas_isometrico (
  id_datos_caracteristicas_isometrico INT NOT NULL AUTO_INCREMENT PRIMARY KEY, id_isometrico INT NOT NULL, id_caracteristica INT NULL,
  id_valor INT NULL, valor VARCHAR(255) NULL, f_crear DATETIME NULL, e_crear INT NULL, f_eliminar DATETIME NULL, e_eliminar INT NULL
) DEFAULT CHARSET=utf8mb4;
CREATE TABLE IF NOT EXISTS gstpr_wm_datos_caracteristicas_circuito (
  id_datos_caracteristicas_circuito INT NOT NULL AUTO_INCREMENT PRIMARY KEY, id_circuito INT NOT NULL, id_caracteristica INT NULL,
  id_valor INT NULL, valor VARCHAR(255) NULL, f_crear DATETIME NULL, e_crear INT NULL, f_eliminar DATETIME NULL, e_eliminar INT NULL
) DEFAULT CHARSET=utf8mb4;
CREATE TABLE IF NOT EXISTS gstpr_wm_datos_caracteristicas_tramo (
  id_datos_caracteristicas_tramo INT NOT NULL AUTO_INCREMENT PRIMARY KEY, id_tramo INT NOT NULL, id_caracteristica INT NULL,
  id_valor INT NULL, valor VARCHAR(255) NULL, f_crear DATETIME NULL, e_crear INT NULL, f_eliminar DATETIME NULL, e_eliminar INT NULL
) DEFAULT CHARSET=utf8mb4;
CREATE TABLE IF NOT EXISTS gstpr_wm_datos_caracteristicas_union (
  id_datos_caracteristicas_union INT NOT NULL AUTO_INCREMENT PRIMARY KEY, id_union INT NOT NULL, id_caracteristica INT NULL,
  id_valor INT NULL, valor VARCHAR(255) NULL, f_crear DATETIME NULL, e_crear INT NULL, f_eliminar DATETIME NULL, e_eliminar INT NULL
) DEFAULT CHARSET=utf8mb4;
CREATE TABLE IF NOT EXISTS gstpr_wm_datos_caracteristicas_orden_fabricacion (
  id_datos_caracteristicas_orden_fabricacion INT NOT NULL AUTO_INCREMENT PRIMARY KEY, id_orden_fabricacion INT NOT NULL, id_caracteristica INT NULL,
  id_valor INT NULL, valor VARCHAR(255) NULL, f_crear DATETIME NULL, e_crear INT NULL, f_eliminar DATETIME NULL, e_eliminar INT NULL
) DEFAULT CHARSET=utf8mb4;
CREATE TABLE IF NOT EXISTS gstpr_wm_datos_caracteristicas_pintura (
  id_datos_caracteristicas_pintura INT NOT NULL AUTO_INCREMENT PRIMARY KEY, id_pintura INT NOT NULL, id_caracteristica INT NULL,
  id_valor INT NULL, valor VARCHAR(255) NULL, f_crear DATETIME NULL, e_crear INT NULL, f_eliminar DATETIME NULL, e_eliminar INT NULL
) DEFAULT CHARSET=utf8mb4;
CREATE TABLE IF NOT EXISTS gstpr_wm_datos_caracteristicas_tratamiento_termico (
  id_datos_caracteristicas_tratamiento_termico INT NOT NULL AUTO_INCREMENT PRIMARY KEY, id_tratamiento_termico INT NOT NULL, id_caracteristica INT NULL,
  id_valor INT NULL, valor VARCHAR(255) NULL, f_crear DATETIME NULL, e_crear INT NULL, f_eliminar DATETIME NULL, e_eliminar INT NULL
) DEFAULT CHARSET=utf8mb4;

-- Materials, material lists, DDCC and their lists, NDT reports (panels of the Materiales, DDCC and Calidad menus)
CREATE TABLE IF NOT EXISTS gstpr_wm_materiales (
  id_material INT NOT NULL AUTO_INCREMENT PRIMARY KEY, cod_material VARCHAR(100) NOT NULL, cod_material_cliente VARCHAR(100) NULL, id_asunto INT NULL,
  f_crear DATETIME NULL, e_crear INT NULL, f_eliminar DATETIME NULL, e_eliminar INT NULL
) DEFAULT CHARSET=utf8mb4;
CREATE TABLE IF NOT EXISTS gstpr_wm_datos_caracteristicas_material (
  id_datos_caracteristicas_material INT NOT NULL AUTO_INCREMENT PRIMARY KEY, id_material INT NOT NULL, id_caracteristica INT NULL,
  id_valor INT NULL, valor VARCHAR(255) NULL, f_crear DATETIME NULL, e_crear INT NULL, f_eliminar DATETIME NULL, e_eliminar INT NULL
) DEFAULT CHARSET=utf8mb4;
CREATE TABLE IF NOT EXISTS gstpr_wm_listas_materiales (
  id_lista_material INT NOT NULL AUTO_INCREMENT PRIMARY KEY, cod_lista_material VARCHAR(100) NOT NULL, id_asunto INT NULL,
  f_crear DATETIME NULL, e_crear INT NULL, f_eliminar DATETIME NULL, e_eliminar INT NULL
) DEFAULT CHARSET=utf8mb4;
CREATE TABLE IF NOT EXISTS gstpr_wm_datos_caracteristicas_lista_material (
  id_datos_caracteristicas_lista_material INT NOT NULL AUTO_INCREMENT PRIMARY KEY, id_lista_material INT NOT NULL, id_caracteristica INT NULL,
  id_valor INT NULL, valor VARCHAR(255) NULL, f_crear DATETIME NULL, e_crear INT NULL, f_eliminar DATETIME NULL, e_eliminar INT NULL
) DEFAULT CHARSET=utf8mb4;
CREATE TABLE IF NOT EXISTS gstpr_wm_ddcc (
  id_ddcc INT NOT NULL AUTO_INCREMENT PRIMARY KEY, cod_ddcc VARCHAR(100) NOT NULL, id_lista_ddcc INT NULL, id_asunto INT NULL,
  f_crear DATETIME NULL, e_crear INT NULL, f_eliminar DATETIME NULL, e_eliminar INT NULL
) DEFAULT CHARSET=utf8mb4;
CREATE TABLE IF NOT EXISTS gstpr_wm_datos_caracteristicas_ddcc (
  id_datos_caracteristicas_ddcc INT NOT NULL AUTO_INCREMENT PRIMARY KEY, id_ddcc INT NOT NULL, id_caracteristica INT NULL,
  id_valor INT NULL, valor VARCHAR(255) NULL, f_crear DATETIME NULL, e_crear INT NULL, f_eliminar DATETIME NULL, e_eliminar INT NULL
) DEFAULT CHARSET=utf8mb4;
CREATE TABLE IF NOT EXISTS gstpr_wm_datos_estados_ddcc (
  id_dato_estado_ddcc INT NOT NULL AUTO_INCREMENT PRIMARY KEY, id_ddcc INT NOT NULL, id_estado_ddcc INT NULL,
  f_estado_ddcc DATETIME NULL, f_crear DATETIME NULL, e_crear INT NULL, f_eliminar DATETIME NULL, e_eliminar INT NULL
) DEFAULT CHARSET=utf8mb4;
CREATE TABLE IF NOT EXISTS gstpr_wm_estados_ddcc (
  id_estado_ddcc INT NOT NULL PRIMARY KEY, cod_estado_ddcc VARCHAR(60) NOT NULL
) DEFAULT CHARSET=utf8mb4;
CREATE TABLE IF NOT EXISTS gstpr_wm_listas_ddcc (
  id_lista_ddcc INT NOT NULL AUTO_INCREMENT PRIMARY KEY, cod_lista_ddcc VARCHAR(100) NOT NULL, id_asunto INT NULL,
  f_crear DATETIME NULL, e_crear INT NULL, f_eliminar DATETIME NULL, e_eliminar INT NULL
) DEFAULT CHARSET=utf8mb4;
CREATE TABLE IF NOT EXISTS gstpr_wm_datos_caracteristicas_lista_ddcc (
  id_datos_caracteristicas_lista_ddcc INT NOT NULL AUTO_INCREMENT PRIMARY KEY, id_lista_ddcc INT NOT NULL, id_caracteristica INT NULL,
  id_valor INT NULL, valor VARCHAR(255) NULL, f_crear DATETIME NULL, e_crear INT NULL, f_eliminar DATETIME NULL, e_eliminar INT NULL
) DEFAULT CHARSET=utf8mb4;
CREATE TABLE IF NOT EXISTS gstpr_wm_end_informes (
  id_end_informe INT NOT NULL AUTO_INCREMENT PRIMARY KEY, cod_end_informe VARCHAR(100) NOT NULL, id_asunto INT NULL,
  f_crear DATETIME NULL, e_crear INT NULL, f_eliminar DATETIME NULL, e_eliminar INT NULL
) DEFAULT CHARSET=utf8mb4;
CREATE TABLE IF NOT EXISTS gstpr_wm_datos_caracteristicas_end_informe (
  id_datos_caracteristicas_end_informe INT NOT NULL AUTO_INCREMENT PRIMARY KEY, id_end_informe INT NOT NULL, id_caracteristica INT NULL,
  id_valor INT NULL, valor VARCHAR(255) NULL, f_crear DATETIME NULL, e_crear INT NULL, f_eliminar DATETIME NULL, e_eliminar INT NULL
) DEFAULT CHARSET=utf8mb4;

-- Fabrication data of the unions of an order, NDT requirements
CREATE TABLE IF NOT EXISTS gstpr_wm_datos_produccion_union (
  id_datos_produccion_union INT NOT NULL AUTO_INCREMENT PRIMARY KEY, id_union INT NOT NULL, id_orden_fabricacion INT NULL,
  soldador1 INT NULL, soldador2 INT NULL, tubero1 INT NULL, tubero2 INT NULL, wps INT NULL, material_aporte INT NULL,
  f_crear DATETIME NULL, e_crear INT NULL, f_eliminar DATETIME NULL, e_eliminar INT NULL
) DEFAULT CHARSET=utf8mb4;
CREATE TABLE IF NOT EXISTS gstpr_wm_end (
  id_end INT NOT NULL PRIMARY KEY, cod_end VARCHAR(30) NOT NULL, f_eliminar DATETIME NULL
) DEFAULT CHARSET=utf8mb4;
CREATE TABLE IF NOT EXISTS gstpr_wm_end_remesas (
  id_end_remesa INT NOT NULL AUTO_INCREMENT PRIMARY KEY, cod_end_remesa VARCHAR(100) NOT NULL, id_asunto INT NULL,
  f_crear DATETIME NULL, e_crear INT NULL, f_eliminar DATETIME NULL, e_eliminar INT NULL
) DEFAULT CHARSET=utf8mb4;
CREATE TABLE IF NOT EXISTS gstpr_wm_datos_caracteristicas_end_remesa (
  id_datos_caracteristicas_end_remesa INT NOT NULL AUTO_INCREMENT PRIMARY KEY, id_end_remesa INT NOT NULL, id_caracteristica INT NULL,
  id_valor INT NULL, valor VARCHAR(255) NULL, f_crear DATETIME NULL, e_crear INT NULL, f_eliminar DATETIME NULL, e_eliminar INT NULL
) DEFAULT CHARSET=utf8mb4;
CREATE TABLE IF NOT EXISTS gstpr_wm_end_requeridos (
  id_end_requerido INT NOT NULL AUTO_INCREMENT PRIMARY KEY, id_union INT NOT NULL, id_end INT NULL,
  id_end_remesa INT NULL, id_end_informe INT NULL,
  f_crear DATETIME NULL, e_crear INT NULL, f_eliminar DATETIME NULL, e_eliminar INT NULL
) DEFAULT CHARSET=utf8mb4;
CREATE TABLE IF NOT EXISTS gstpr_wm_datos_estados_end_requerido (
  id_dato_estado_end_requerido INT NOT NULL AUTO_INCREMENT PRIMARY KEY, id_end_requerido INT NOT NULL, id_estado_end_requerido INT NULL,
  f_crear DATETIME NULL, e_crear INT NULL, f_eliminar DATETIME NULL, e_eliminar INT NULL
) DEFAULT CHARSET=utf8mb4;

-- Staff of a day (fitters and welders), WPS and heats read by the fabrication queries; revision read when a section is added
ALTER TABLE empleados ADD COLUMN IF NOT EXISTS nombre VARCHAR(100) NULL;
ALTER TABLE empleados ADD COLUMN IF NOT EXISTS apellidos VARCHAR(150) NULL;
ALTER TABLE empleados ADD COLUMN IF NOT EXISTS nombre_completo VARCHAR(250) NULL;
ALTER TABLE empleados ADD COLUMN IF NOT EXISTS cod_soldador VARCHAR(20) NULL;
CREATE TABLE IF NOT EXISTS historico_contratos (
  id_historico_contrato INT NOT NULL AUTO_INCREMENT PRIMARY KEY, cod_empleado INT NOT NULL, f_alta DATE NULL, f_baja DATE NULL
) DEFAULT CHARSET=utf8mb4;
CREATE TABLE IF NOT EXISTS gstpr_calidad_wps (
  id_wps INT NOT NULL AUTO_INCREMENT PRIMARY KEY, procedimiento VARCHAR(100) NULL
) DEFAULT CHARSET=utf8mb4;
CREATE TABLE IF NOT EXISTS gstpr_calidad_coladas (
  id_colada INT NOT NULL AUTO_INCREMENT PRIMARY KEY, colada VARCHAR(100) NULL, tipo_colada TINYINT NULL, asunto INT NULL
) DEFAULT CHARSET=utf8mb4;
CREATE TABLE IF NOT EXISTS gstpr_iso_revision (
  id_revision INT NOT NULL AUTO_INCREMENT PRIMARY KEY, id_isometrico INT NULL, revision INT NULL,
  fecha_revision DATETIME NULL, observaciones VARCHAR(255) NULL
) DEFAULT CHARSET=utf8mb4;

-- Documents (upload to SFTP, register in the document manager)
CREATE TABLE IF NOT EXISTS uploads (
  id INT NOT NULL AUTO_INCREMENT PRIMARY KEY, nombre_fichero VARCHAR(255) NULL, extension VARCHAR(20) NULL, id_estado INT NULL,
  id_empleado_upload INT NULL, id_tipo_fichero INT NULL, fh_upload DATETIME NULL, tam_bytes VARCHAR(30) NULL, hash CHAR(32) NULL
) DEFAULT CHARSET=utf8mb4;
CREATE TABLE IF NOT EXISTS gstpr_gestor_documental (
  id_gestor_documentacion INT NOT NULL AUTO_INCREMENT PRIMARY KEY, tabla VARCHAR(100) NULL, id_tabla INT NULL,
  id_upload INT NULL, hash_doc CHAR(32) NULL, empleado_crear INT NULL, fecha_crear DATETIME NULL,
  fecha_historico DATETIME NULL, fecha_eliminar DATETIME NULL, empleado_eliminar INT NULL
) DEFAULT CHARSET=utf8mb4;
ALTER TABLE gstpr_gestor_documental ADD COLUMN IF NOT EXISTS id_elemento_general INT NULL;
ALTER TABLE gstpr_gestor_documental ADD COLUMN IF NOT EXISTS id_documento INT NULL;

-- Columns this area reads in tables other areas may create
ALTER TABLE historico_contratos ADD COLUMN IF NOT EXISTS id_historico_contrato INT NULL;
ALTER TABLE historico_contratos ADD COLUMN IF NOT EXISTS cod_empleado INT NULL;
ALTER TABLE historico_contratos ADD COLUMN IF NOT EXISTS f_alta DATE NULL;
ALTER TABLE historico_contratos ADD COLUMN IF NOT EXISTS f_baja DATE NULL;
ALTER TABLE gstpr_calidad_wps ADD COLUMN IF NOT EXISTS id_wps INT NULL;
ALTER TABLE gstpr_calidad_wps ADD COLUMN IF NOT EXISTS procedimiento VARCHAR(100) NULL;
ALTER TABLE gstpr_calidad_coladas ADD COLUMN IF NOT EXISTS id_colada INT NULL;
ALTER TABLE gstpr_calidad_coladas ADD COLUMN IF NOT EXISTS colada VARCHAR(100) NULL;
ALTER TABLE gstpr_calidad_coladas ADD COLUMN IF NOT EXISTS tipo_colada TINYINT NULL;
ALTER TABLE gstpr_calidad_coladas ADD COLUMN IF NOT EXISTS asunto INT NULL;
ALTER TABLE gstpr_iso_revision ADD COLUMN IF NOT EXISTS id_revision INT NULL;
ALTER TABLE gstpr_iso_revision ADD COLUMN IF NOT EXISTS id_isometrico INT NULL;
ALTER TABLE gstpr_iso_revision ADD COLUMN IF NOT EXISTS revision INT NULL;
ALTER TABLE gstpr_iso_revision ADD COLUMN IF NOT EXISTS fecha_revision DATETIME NULL;
ALTER TABLE gstpr_iso_revision ADD COLUMN IF NOT EXISTS observaciones VARCHAR(255) NULL;
ALTER TABLE uploads ADD COLUMN IF NOT EXISTS id INT NULL;
ALTER TABLE uploads ADD COLUMN IF NOT EXISTS nombre_fichero VARCHAR(255) NULL;
ALTER TABLE uploads ADD COLUMN IF NOT EXISTS extension VARCHAR(20) NULL;
ALTER TABLE uploads ADD COLUMN IF NOT EXISTS id_estado INT NULL;
ALTER TABLE uploads ADD COLUMN IF NOT EXISTS id_empleado_upload INT NULL;
ALTER TABLE uploads ADD COLUMN IF NOT EXISTS id_tipo_fichero INT NULL;
ALTER TABLE uploads ADD COLUMN IF NOT EXISTS fh_upload DATETIME NULL;
ALTER TABLE uploads ADD COLUMN IF NOT EXISTS tam_bytes VARCHAR(30) NULL;
ALTER TABLE uploads ADD COLUMN IF NOT EXISTS hash CHAR(32) NULL;
ALTER TABLE gstpr_gestor_documental ADD COLUMN IF NOT EXISTS id_gestor_documentacion INT NULL;
ALTER TABLE gstpr_gestor_documental ADD COLUMN IF NOT EXISTS tabla VARCHAR(100) NULL;
ALTER TABLE gstpr_gestor_documental ADD COLUMN IF NOT EXISTS id_tabla INT NULL;
ALTER TABLE gstpr_gestor_documental ADD COLUMN IF NOT EXISTS id_upload INT NULL;
ALTER TABLE gstpr_gestor_documental ADD COLUMN IF NOT EXISTS hash_doc CHAR(32) NULL;
ALTER TABLE gstpr_gestor_documental ADD COLUMN IF NOT EXISTS empleado_crear INT NULL;
ALTER TABLE gstpr_gestor_documental ADD COLUMN IF NOT EXISTS fecha_crear DATETIME NULL;
ALTER TABLE gstpr_gestor_documental ADD COLUMN IF NOT EXISTS fecha_historico DATETIME NULL;
ALTER TABLE gstpr_gestor_documental ADD COLUMN IF NOT EXISTS fecha_eliminar DATETIME NULL;
ALTER TABLE gstpr_gestor_documental ADD COLUMN IF NOT EXISTS empleado_eliminar INT NULL;

-- Fixed rows: states, test types, elements, characteristics, panel buttons and the ribbon
INSERT IGNORE INTO gstpr_wm_estados_activos (id_estado_activo, cod_estado_activo) VALUES (1,'activo'),(2,'anulado');
INSERT IGNORE INTO gstpr_wm_estados_fabricacion (id_estado_fabricacion, cod_estado_fabricacion) VALUES (1,'prefabricacion'),(2,'montad@'),(3,'soldad@'),(4,'cortad@'),
  (5,'trat_term'),(6,'pintad@'),(7,'sin planificar'),(8,'liberad@');
INSERT IGNORE INTO gstpr_wm_estados_ensayos (id_estado_ensayo, cod_estado_ensayo) VALUES (1,'marcad@'),(2,'remes@'),(3,'ensayad@'),(4,'rechazad@'),(5,'liberad@');
INSERT IGNORE INTO gstpr_wm_estados_pintura (id_estado_pintura, cod_estado_pintura) VALUES (1,'pendiente pintura'),(2,'enviado a pintura'),(3,'en pintura'),
  (4,'recogido de pintura'),(5,'pintar en campo'),(6,'liberado');
INSERT IGNORE INTO gstpr_wm_estados_tratamiento_termico (id_estado_tratamiento_termico, cod_estado_tratamiento_termico) VALUES (1,'pendiente tratamiento'),(2,'tratado'),(3,'liberado');
INSERT IGNORE INTO gstpr_wm_end (id_end, cod_end, f_eliminar) VALUES (1,'RX',NULL),(2,'PT',NULL);
INSERT IGNORE INTO gstpr_wm_estados_ddcc (id_estado_ddcc, cod_estado_ddcc) VALUES (1,'pendiente'),(2,'autorizado_colocar'),(3,'colocado'),(4,'autorizado_retirar'),
  (5,'retirado'),(6,'liberado');

INSERT IGNORE INTO gstpr_wm_elementos_generales (id_elemento_general, cod_elemento_general, tag_texto, addhandler_metodo,
  addhandler_clase, formato_dtg_metodo, formato_dtg_clase, id_elemento_general_del_secundario, tabla_caracteristicas, campo_id) VALUES
  (1,'isometrico','Isométricos','wm_caracteristicas_de_isometricos','wm_caracteristicas_de_isometricos',1,1,0,'gstpr_wm_datos_caracteristicas_isometrico','id_isometrico'),
  (2,'circuito','Circuitos','wm_caracteristicas_de_circuitos','wm_caracteristicas_de_circuitos',1,1,0,'gstpr_wm_datos_caracteristicas_circuito','id_circuito'),
  (3,'union','Uniones',NULL,NULL,1,1,0,'gstpr_wm_datos_caracteristicas_union','id_union'),
  (7,'orden_fabricacion','Órdenes','wm_caracteristicas_de_ordenes_fabricacion','wm_caracteristicas_de_ordenes_fabricacion',1,1,0,'gstpr_wm_datos_caracteristicas_orden_fabricacion','id_orden_fabricacion'),
  (9,'tramo','Tramos',NULL,NULL,1,1,0,'gstpr_wm_datos_caracteristicas_tramo','id_tramo'),
  (10,'orden','Orden',NULL,NULL,1,1,0,NULL,NULL),
  (11,'pintura','Pintura',NULL,'wm_caracteristicas_de_pintura',3,3,9,'gstpr_wm_datos_caracteristicas_pintura','id_pintura'),
  (12,'tratamiento_termico','Tratamiento Térmico',NULL,'wm_caracteristicas_de_tratamiento_termico',3,3,9,'gstpr_wm_datos_caracteristicas_tratamiento_termico','id_tratamiento_termico'),
  (16,'end_remesa','Remesas END','wm_datos_remesas_con_marcados','wm_caracteristicas_de_end_remesa',1,3,0,'gstpr_wm_datos_caracteristicas_end_remesa','id_end_remesa'),
  (4,'material','Materiales','wm_caracteristicas_de_materiales','wm_caracteristicas_de_materiales',3,3,0,'gstpr_wm_datos_caracteristicas_material','id_material'),
  (5,'lista_material','Listas de material',NULL,'wm_caracteristicas_de_Listas_materiales',3,3,4,'gstpr_wm_datos_caracteristicas_lista_material','id_lista_material'),
  (13,'ddcc','DDCC','wm_caracteristicas_de_ddcc','wm_caracteristicas_de_ddcc',2,2,0,'gstpr_wm_datos_caracteristicas_ddcc','id_ddcc'),
  (14,'lista_ddcc','Listados DDCC',NULL,'wm_caracteristicas_de_Listas_ddcc',3,3,13,'gstpr_wm_datos_caracteristicas_lista_ddcc','id_lista_ddcc'),
  (15,'mto','MTO',NULL,'wm_caracteristicas_de_MTO',2,2,13,'gstpr_wm_datos_caracteristicas_ddcc','id_ddcc'),
  (17,'end_informe','Informes END','wm_datos_informes_con_remesas','wm_caracteristicas_de_end_informe',1,3,0,'gstpr_wm_datos_caracteristicas_end_informe','id_end_informe');

INSERT IGNORE INTO gstpr_wm_caracteristicas (id_caracteristica, id_elemento_general, id_tipo_caracteristica, orden, cod_caracteristica,
  id_cuadro_herramienta, tabla_caracteristica, campoid, campo_nombre, filtro_asunto, filtro_isometrico, addhandler) VALUES
  (1,1,1,1,'Plano',2,NULL,NULL,NULL,0,0,NULL),
  (2,1,1,2,'Linea',2,NULL,NULL,NULL,0,0,NULL),
  (10,2,1,1,'Presion',2,NULL,NULL,NULL,0,0,NULL),
  (11,2,1,2,'Tipo_prueba',2,NULL,NULL,NULL,0,0,NULL),
  (20,3,1,1,'diametro',2,NULL,NULL,NULL,0,0,NULL),
  (21,3,1,2,'tipo_union',2,NULL,NULL,NULL,0,0,NULL),
  (22,3,1,3,'zona_trabajo',2,NULL,NULL,NULL,0,0,NULL),
  (23,3,5,4,'Tramo',1,'gstpr_wm_tramos','id_tramo','cod_tramo',0,0,NULL),
  (24,3,5,5,'Circuito',1,'gstpr_wm_circuitos','id_circuito','cod_circuito',1,0,NULL),
  (25,3,1,6,'schedule',2,NULL,NULL,NULL,0,0,NULL),
  (26,3,1,7,'rating',2,NULL,NULL,NULL,0,0,NULL),
  (27,3,1,8,'material',2,NULL,NULL,NULL,0,0,NULL),
  (43,7,1,1,'Fecha',3,NULL,NULL,NULL,0,0,NULL),
  (44,7,1,2,'Responsable',1,'empleados','cod_empleado','nombre_completo',0,0,NULL),
  (90,9,1,1,'Sub_pintura',1,'gstpr_wm_pintura','id_pintura','cod_pintura',1,0,NULL),
  (91,9,1,2,'Sub_tratamiento_termico',1,'gstpr_wm_tratamiento_termico','id_tratamiento_termico','cod_tratamiento_termico',1,0,NULL),
  (92,9,1,3,'Observaciones',2,NULL,NULL,NULL,0,0,NULL),
  (110,11,1,1,'Nombre',1,'gstpr_wm_pintura','id_pintura','cod_pintura',1,0,NULL),
  (111,11,1,2,'Sistema',2,NULL,NULL,NULL,0,0,NULL),
  (112,11,1,3,'Fecha',3,NULL,NULL,NULL,0,0,NULL),
  (120,12,1,1,'Nombre',1,'gstpr_wm_tratamiento_termico','id_tratamiento_termico','cod_tratamiento_termico',1,0,NULL),
  (121,12,1,2,'Temperatura',2,NULL,NULL,NULL,0,0,NULL),
  (122,12,1,3,'Fecha',3,NULL,NULL,NULL,0,0,NULL),
  (160,16,1,1,'Nombre',1,'gstpr_wm_end_remesas','id_end_remesa','cod_end_remesa',1,0,NULL),
  (161,16,1,2,'Fecha',3,NULL,NULL,NULL,0,0,NULL),
  (162,16,1,3,'Soldador',1,'empleados','cod_empleado','nombre_completo',0,0,NULL),
  (40,4,1,1,'Descripcion',2,NULL,NULL,NULL,0,0,NULL),
  (41,4,1,2,'Cantidad',2,NULL,NULL,NULL,0,0,NULL),
  (50,5,1,1,'Nombre',1,'gstpr_wm_listas_materiales','id_lista_material','cod_lista_material',1,0,NULL),
  (51,5,1,2,'Fecha',3,NULL,NULL,NULL,0,0,NULL),
  (130,13,1,1,'Tag',2,NULL,NULL,NULL,0,0,NULL),
  (131,13,1,2,'Fecha',3,NULL,NULL,NULL,0,0,NULL),
  (140,14,1,1,'Nombre',1,'gstpr_wm_listas_ddcc','id_lista_ddcc','cod_lista_ddcc',1,0,NULL),
  (141,14,1,2,'Fecha',3,NULL,NULL,NULL,0,0,NULL),
  (150,15,1,1,'Fecha',3,NULL,NULL,NULL,0,0,NULL),
  (170,17,1,1,'Nombre',1,'gstpr_wm_end_informes','id_end_informe','cod_end_informe',1,0,NULL),
  (171,17,1,2,'Fecha',3,NULL,NULL,NULL,0,0,NULL);

INSERT IGNORE INTO gstpr_wm_button (id_button, id_elemento_general, name_button, cod_button, addhandler, fila, columna) VALUES
  (1,11,'bt_remesa_pintura','CREAR / AÑADIR','remesa_pintura',0,0),
  (2,12,'bt_remesa_tratamiento_termico','CREAR / AÑADIR','remesa_tratamiento_termico',0,0);

INSERT IGNORE INTO gstpr_wm_menu_principal_form (id_menu, cod_menu, tag_visibles) VALUES
  (1,'Inicio','0'),(2,'Isometricos','1'),(3,'Tramos','9'),(4,'Fabricacion','1,3,7,9,10'),(5,'Calidad','0'),(6,'Materiales','0'),(7,'DDCC','0');
INSERT IGNORE INTO gstpr_wm_menu_submenu_form (id_submenu, id_menu, cod_submenu, tag, image_button, ordinal) VALUES
  (1,1,'Cerrar Asunto',0,'cerrar',0),(2,1,'Cerrar Hoja',0,'x_cerrar',1),(3,1,'Refresh',0,'actualizar',2),(4,1,'Editar',0,'',3),
  (5,2,'Tramear',9,'',0),(6,2,'Duplicar',1,'',1),(7,2,'Subir Documento',0,'boton_up',2),(8,2,'Ver Documento',0,'carpeta',3),
  (9,2,'Descargar Documento',0,'boton_down',4),(10,2,'Cerrar Visor',0,'x_cerrar',5),
  (11,3,'Pintura',11,'',0),(12,3,'Tratamiento Termico',12,'',1),
  (13,4,'Orden de Fabricacion',7,'mas',0),(14,4,'Fabricar',7,'checkverde',1),(15,4,'Gestion Ord. Fabric.',10,'',2),
  (16,5,'Marcar Requerido',1,'',0),(17,5,'Abrir Remesa',16,'',1),(18,5,'Abrir Informe',17,'',2),
  (19,6,'Materiales',4,'',0),(20,6,'Lista Material',5,'',1),(21,7,'DDCC',13,'',0),(22,7,'Listado_DDCC',14,'',1),(23,7,'MTO',15,'',2);

-- ==== orden de fabricacion ====
-- OrdenFabricacionIsometrico and CompararDatosUnion: isometric-area joints and their production, cutting plan, orders.
CREATE TABLE IF NOT EXISTS gstpr_iso_isometricos (
  id_isometrico INT NOT NULL AUTO_INCREMENT PRIMARY KEY, cod_isometrico VARCHAR(100) NULL, plano VARCHAR(100) NULL,
  id_diametro INT NULL, id_system INT NULL, id_unidad INT NULL, id_modulo INT NULL, id_linea INT NULL, id_hoja INT NULL,
  id_categoria INT NULL, id_servicio INT NULL, id_especificacion INT NULL, id_material INT NULL, Observaciones TEXT NULL,
  id_asunto INT NULL, id_obra_generica INT NULL, fecha_eliminar DATETIME NULL
) DEFAULT CHARSET=utf8mb4;
CREATE TABLE IF NOT EXISTS gstpr_iso_union (
  id_union INT NOT NULL AUTO_INCREMENT PRIMARY KEY, cod_union VARCHAR(50) NULL, id_isometrico INT NULL, id_diametro INT NULL,
  id_tipo_union INT NULL, id_zona_trabajo INT NULL, id_schedule INT NULL, id_rating INT NULL, id_material INT NULL,
  id_circuito INT NULL, spool INT NULL, Tie_in VARCHAR(50) NULL, pulgadas_equivalentes DECIMAL(10,2) NULL,
  id_cod_repeticion INT NULL, fecha_eliminar DATETIME NULL
) DEFAULT CHARSET=utf8mb4;
CREATE TABLE IF NOT EXISTS gstpr_iso_produccion (
  id_produccion_iso INT NOT NULL AUTO_INCREMENT PRIMARY KEY, id_union INT NULL, armado1 INT NULL, armado2 INT NULL,
  fecha_armado DATE NULL, soldado1 INT NULL, soldado2 INT NULL, fecha_soldado DATE NULL, material_aporte INT NULL,
  id_wps INT NULL, id_colada1 INT NULL, id_colada2 INT NULL, orden_fabricacion INT NULL, fabricado TINYINT NULL,
  fecha_fabricado DATETIME NULL, id_cod_repeticion INT NULL, empleado_crear INT NULL, fecha_crear DATETIME NULL,
  empleado_modificar INT NULL, fecha_modificar DATETIME NULL, empleado_eliminar INT NULL, fecha_eliminar DATETIME NULL
) DEFAULT CHARSET=utf8mb4;
CREATE TABLE IF NOT EXISTS gstpr_iso_spool (
  id_spool INT NOT NULL AUTO_INCREMENT PRIMARY KEY, spool VARCHAR(100) NULL, id_isometrico INT NULL, fecha_eliminar DATETIME NULL
) DEFAULT CHARSET=utf8mb4;
CREATE TABLE IF NOT EXISTS gstpr_iso_diametros (
  id_diametro INT NOT NULL AUTO_INCREMENT PRIMARY KEY, diametro_pulgadas VARCHAR(20) NULL, diametro_centesimal DECIMAL(10,2) NULL
) DEFAULT CHARSET=utf8mb4;
CREATE TABLE IF NOT EXISTS gstpr_iso_system (id_system INT NOT NULL AUTO_INCREMENT PRIMARY KEY, system VARCHAR(100) NULL) DEFAULT CHARSET=utf8mb4;
CREATE TABLE IF NOT EXISTS gstpr_iso_unidad (id_unidad INT NOT NULL AUTO_INCREMENT PRIMARY KEY, unidad VARCHAR(100) NULL) DEFAULT CHARSET=utf8mb4;
CREATE TABLE IF NOT EXISTS gstpr_iso_modulo (id_modulo INT NOT NULL AUTO_INCREMENT PRIMARY KEY, modulo VARCHAR(100) NULL) DEFAULT CHARSET=utf8mb4;
CREATE TABLE IF NOT EXISTS gstpr_iso_linea (id_linea INT NOT NULL AUTO_INCREMENT PRIMARY KEY, linea VARCHAR(100) NULL) DEFAULT CHARSET=utf8mb4;
CREATE TABLE IF NOT EXISTS gstpr_iso_hoja (id_hoja INT NOT NULL AUTO_INCREMENT PRIMARY KEY, hoja VARCHAR(100) NULL) DEFAULT CHARSET=utf8mb4;
CREATE TABLE IF NOT EXISTS gstpr_iso_categoria (id_categoria INT NOT NULL AUTO_INCREMENT PRIMARY KEY, categoria VARCHAR(100) NULL) DEFAULT CHARSET=utf8mb4;
CREATE TABLE IF NOT EXISTS gstpr_iso_servicio (id_servicio INT NOT NULL AUTO_INCREMENT PRIMARY KEY, servicio VARCHAR(100) NULL) DEFAULT CHARSET=utf8mb4;
CREATE TABLE IF NOT EXISTS gstpr_iso_especificacion (id_especificacion INT NOT NULL AUTO_INCREMENT PRIMARY KEY, especificacion VARCHAR(100) NULL) DEFAULT CHARSET=utf8mb4;
CREATE TABLE IF NOT EXISTS gstpr_iso_material (id_material INT NOT NULL AUTO_INCREMENT PRIMARY KEY, material VARCHAR(100) NULL) DEFAULT CHARSET=utf8mb4;
CREATE TABLE IF NOT EXISTS gstpr_iso_tipo_union (id_tipo_union INT NOT NULL AUTO_INCREMENT PRIMARY KEY, tipo_union VARCHAR(100) NULL) DEFAULT CHARSET=utf8mb4;
CREATE TABLE IF NOT EXISTS gstpr_iso_zonas_trabajo (id_zona_trabajo INT NOT NULL AUTO_INCREMENT PRIMARY KEY, zona_trabajo VARCHAR(100) NULL) DEFAULT CHARSET=utf8mb4;
CREATE TABLE IF NOT EXISTS gstpr_iso_schedule (id_schedule INT NOT NULL AUTO_INCREMENT PRIMARY KEY, schedule VARCHAR(100) NULL) DEFAULT CHARSET=utf8mb4;
CREATE TABLE IF NOT EXISTS gstpr_iso_rating (id_rating INT NOT NULL AUTO_INCREMENT PRIMARY KEY, rating VARCHAR(100) NULL) DEFAULT CHARSET=utf8mb4;
CREATE TABLE IF NOT EXISTS gstpr_iso_codigo_repeticion (id_cod_repeticion INT NOT NULL AUTO_INCREMENT PRIMARY KEY, cod_repeticion VARCHAR(20) NULL) DEFAULT CHARSET=utf8mb4;
CREATE TABLE IF NOT EXISTS gstpr_calidad_circuitos (id_circuito INT NOT NULL AUTO_INCREMENT PRIMARY KEY, numero_circuito VARCHAR(100) NULL) DEFAULT CHARSET=utf8mb4;
CREATE TABLE IF NOT EXISTS gstpr_calidad_material_base (
  id_material_base INT NOT NULL AUTO_INCREMENT PRIMARY KEY, material_base VARCHAR(100) NULL, materialbase_aporte VARCHAR(30) NULL
) DEFAULT CHARSET=utf8mb4;
CREATE TABLE IF NOT EXISTS gstpr_prod_list_ordenfabricacion (
  id_orden_fabricacion INT NOT NULL AUTO_INCREMENT PRIMARY KEY, id_asunto INT NULL, responsable INT NULL, u_crear INT NULL,
  f_crear DATETIME NULL, f_fabricar DATE NULL, f_eliminar DATETIME NULL, u_eliminar INT NULL
) DEFAULT CHARSET=utf8mb4;
CREATE TABLE IF NOT EXISTS gstpr_prod_list_listademateriales (
  id_lista_mat INT NOT NULL AUTO_INCREMENT PRIMARY KEY, lista_materiales VARCHAR(150) NULL, id_asunto INT NULL, f_eliminar DATETIME NULL
) DEFAULT CHARSET=utf8mb4;
CREATE TABLE IF NOT EXISTS gstpr_prod_list_material_cliente (
  id_material INT NOT NULL AUTO_INCREMENT PRIMARY KEY, cod_material_cliente VARCHAR(100) NULL, descripcion VARCHAR(255) NULL, Estandar DECIMAL(10,2) NULL
) DEFAULT CHARSET=utf8mb4;
CREATE TABLE IF NOT EXISTS gstpr_prod_list_elementosdelalista (
  id_elementos_lista INT NOT NULL AUTO_INCREMENT PRIMARY KEY, id_lista INT NULL, id_material INT NULL, fecha_limite DATE NULL
) DEFAULT CHARSET=utf8mb4;
CREATE TABLE IF NOT EXISTS gstpr_prod_list_estadoselementos (
  id_estado_elemento INT NOT NULL AUTO_INCREMENT PRIMARY KEY, id_elemento INT NULL
) DEFAULT CHARSET=utf8mb4;
CREATE TABLE IF NOT EXISTS gstpr_prod_list_despiece (
  id_despiece INT NOT NULL AUTO_INCREMENT PRIMARY KEY, id_elementos_lista INT NULL, cantidad DECIMAL(10,2) NULL, largo DECIMAL(10,2) NULL,
  pz_resto DECIMAL(10,2) NULL, pz_enteras DECIMAL(10,2) NULL, origen INT NULL, id_resto INT NULL, usuario INT NULL, fecha_alta DATETIME NULL,
  reservado INT NULL, id_reserva VARCHAR(50) NULL, pasa_a_despiece TINYINT NULL, cantidad_asignada DECIMAL(10,2) NULL
) DEFAULT CHARSET=utf8mb4;
CREATE TABLE IF NOT EXISTS gstpr_prod_list_asignacionmateriales (
  id_asign_materiales INT NOT NULL AUTO_INCREMENT PRIMARY KEY, id_union INT NULL, id_material1 INT NULL, id_material2 INT NULL,
  punto_conexion VARCHAR(50) NULL, id_usuario INT NULL, fecha DATETIME NULL, fecha_quitar_asignacion DATETIME NULL, id_orden_fabricacion INT NULL
) DEFAULT CHARSET=utf8mb4;

-- Columns this area reads in tables other areas may create
ALTER TABLE gstpr_iso_isometricos ADD COLUMN IF NOT EXISTS id_isometrico INT NULL;
ALTER TABLE gstpr_iso_isometricos ADD COLUMN IF NOT EXISTS cod_isometrico VARCHAR(100) NULL;
ALTER TABLE gstpr_iso_isometricos ADD COLUMN IF NOT EXISTS plano VARCHAR(100) NULL;
ALTER TABLE gstpr_iso_isometricos ADD COLUMN IF NOT EXISTS id_diametro INT NULL;
ALTER TABLE gstpr_iso_isometricos ADD COLUMN IF NOT EXISTS id_system INT NULL;
ALTER TABLE gstpr_iso_isometricos ADD COLUMN IF NOT EXISTS id_unidad INT NULL;
ALTER TABLE gstpr_iso_isometricos ADD COLUMN IF NOT EXISTS id_modulo INT NULL;
ALTER TABLE gstpr_iso_isometricos ADD COLUMN IF NOT EXISTS id_linea INT NULL;
ALTER TABLE gstpr_iso_isometricos ADD COLUMN IF NOT EXISTS id_hoja INT NULL;
ALTER TABLE gstpr_iso_isometricos ADD COLUMN IF NOT EXISTS id_categoria INT NULL;
ALTER TABLE gstpr_iso_isometricos ADD COLUMN IF NOT EXISTS id_servicio INT NULL;
ALTER TABLE gstpr_iso_isometricos ADD COLUMN IF NOT EXISTS id_especificacion INT NULL;
ALTER TABLE gstpr_iso_isometricos ADD COLUMN IF NOT EXISTS id_material INT NULL;
ALTER TABLE gstpr_iso_isometricos ADD COLUMN IF NOT EXISTS Observaciones TEXT NULL;
ALTER TABLE gstpr_iso_isometricos ADD COLUMN IF NOT EXISTS id_asunto INT NULL;
ALTER TABLE gstpr_iso_isometricos ADD COLUMN IF NOT EXISTS id_obra_generica INT NULL;
ALTER TABLE gstpr_iso_isometricos ADD COLUMN IF NOT EXISTS fecha_eliminar DATETIME NULL;
ALTER TABLE gstpr_iso_union ADD COLUMN IF NOT EXISTS id_union INT NULL;
ALTER TABLE gstpr_iso_union ADD COLUMN IF NOT EXISTS cod_union VARCHAR(50) NULL;
ALTER TABLE gstpr_iso_union ADD COLUMN IF NOT EXISTS id_isometrico INT NULL;
ALTER TABLE gstpr_iso_union ADD COLUMN IF NOT EXISTS id_diametro INT NULL;
ALTER TABLE gstpr_iso_union ADD COLUMN IF NOT EXISTS id_tipo_union INT NULL;
ALTER TABLE gstpr_iso_union ADD COLUMN IF NOT EXISTS id_zona_trabajo INT NULL;
ALTER TABLE gstpr_iso_union ADD COLUMN IF NOT EXISTS id_schedule INT NULL;
ALTER TABLE gstpr_iso_union ADD COLUMN IF NOT EXISTS id_rating INT NULL;
ALTER TABLE gstpr_iso_union ADD COLUMN IF NOT EXISTS id_material INT NULL;
ALTER TABLE gstpr_iso_union ADD COLUMN IF NOT EXISTS id_circuito INT NULL;
ALTER TABLE gstpr_iso_union ADD COLUMN IF NOT EXISTS spool INT NULL;
ALTER TABLE gstpr_iso_union ADD COLUMN IF NOT EXISTS Tie_in VARCHAR(50) NULL;
ALTER TABLE gstpr_iso_union ADD COLUMN IF NOT EXISTS pulgadas_equivalentes DECIMAL(10,2) NULL;
ALTER TABLE gstpr_iso_union ADD COLUMN IF NOT EXISTS id_cod_repeticion INT NULL;
ALTER TABLE gstpr_iso_union ADD COLUMN IF NOT EXISTS fecha_eliminar DATETIME NULL;
ALTER TABLE gstpr_iso_produccion ADD COLUMN IF NOT EXISTS id_produccion_iso INT NULL;
ALTER TABLE gstpr_iso_produccion ADD COLUMN IF NOT EXISTS id_union INT NULL;
ALTER TABLE gstpr_iso_produccion ADD COLUMN IF NOT EXISTS armado1 INT NULL;
ALTER TABLE gstpr_iso_produccion ADD COLUMN IF NOT EXISTS armado2 INT NULL;
ALTER TABLE gstpr_iso_produccion ADD COLUMN IF NOT EXISTS fecha_armado DATE NULL;
ALTER TABLE gstpr_iso_produccion ADD COLUMN IF NOT EXISTS soldado1 INT NULL;
ALTER TABLE gstpr_iso_produccion ADD COLUMN IF NOT EXISTS soldado2 INT NULL;
ALTER TABLE gstpr_iso_produccion ADD COLUMN IF NOT EXISTS fecha_soldado DATE NULL;
ALTER TABLE gstpr_iso_produccion ADD COLUMN IF NOT EXISTS material_aporte INT NULL;
ALTER TABLE gstpr_iso_produccion ADD COLUMN IF NOT EXISTS id_wps INT NULL;
ALTER TABLE gstpr_iso_produccion ADD COLUMN IF NOT EXISTS id_colada1 INT NULL;
ALTER TABLE gstpr_iso_produccion ADD COLUMN IF NOT EXISTS id_colada2 INT NULL;
ALTER TABLE gstpr_iso_produccion ADD COLUMN IF NOT EXISTS orden_fabricacion INT NULL;
ALTER TABLE gstpr_iso_produccion ADD COLUMN IF NOT EXISTS fabricado TINYINT NULL;
ALTER TABLE gstpr_iso_produccion ADD COLUMN IF NOT EXISTS fecha_fabricado DATETIME NULL;
ALTER TABLE gstpr_iso_produccion ADD COLUMN IF NOT EXISTS id_cod_repeticion INT NULL;
ALTER TABLE gstpr_iso_produccion ADD COLUMN IF NOT EXISTS empleado_crear INT NULL;
ALTER TABLE gstpr_iso_produccion ADD COLUMN IF NOT EXISTS fecha_crear DATETIME NULL;
ALTER TABLE gstpr_iso_produccion ADD COLUMN IF NOT EXISTS empleado_modificar INT NULL;
ALTER TABLE gstpr_iso_produccion ADD COLUMN IF NOT EXISTS fecha_modificar DATETIME NULL;
ALTER TABLE gstpr_iso_produccion ADD COLUMN IF NOT EXISTS empleado_eliminar INT NULL;
ALTER TABLE gstpr_iso_produccion ADD COLUMN IF NOT EXISTS fecha_eliminar DATETIME NULL;
ALTER TABLE gstpr_iso_spool ADD COLUMN IF NOT EXISTS id_spool INT NULL;
ALTER TABLE gstpr_iso_spool ADD COLUMN IF NOT EXISTS spool VARCHAR(100) NULL;
ALTER TABLE gstpr_iso_spool ADD COLUMN IF NOT EXISTS id_isometrico INT NULL;
ALTER TABLE gstpr_iso_spool ADD COLUMN IF NOT EXISTS fecha_eliminar DATETIME NULL;
ALTER TABLE gstpr_iso_diametros ADD COLUMN IF NOT EXISTS id_diametro INT NULL;
ALTER TABLE gstpr_iso_diametros ADD COLUMN IF NOT EXISTS diametro_pulgadas VARCHAR(20) NULL;
ALTER TABLE gstpr_iso_diametros ADD COLUMN IF NOT EXISTS diametro_centesimal DECIMAL(10,2) NULL;
ALTER TABLE gstpr_iso_system ADD COLUMN IF NOT EXISTS id_system INT NULL;
ALTER TABLE gstpr_iso_system ADD COLUMN IF NOT EXISTS system VARCHAR(100) NULL;
ALTER TABLE gstpr_iso_unidad ADD COLUMN IF NOT EXISTS id_unidad INT NULL;
ALTER TABLE gstpr_iso_unidad ADD COLUMN IF NOT EXISTS unidad VARCHAR(100) NULL;
ALTER TABLE gstpr_iso_modulo ADD COLUMN IF NOT EXISTS id_modulo INT NULL;
ALTER TABLE gstpr_iso_modulo ADD COLUMN IF NOT EXISTS modulo VARCHAR(100) NULL;
ALTER TABLE gstpr_iso_linea ADD COLUMN IF NOT EXISTS id_linea INT NULL;
ALTER TABLE gstpr_iso_linea ADD COLUMN IF NOT EXISTS linea VARCHAR(100) NULL;
ALTER TABLE gstpr_iso_hoja ADD COLUMN IF NOT EXISTS id_hoja INT NULL;
ALTER TABLE gstpr_iso_hoja ADD COLUMN IF NOT EXISTS hoja VARCHAR(100) NULL;
ALTER TABLE gstpr_iso_categoria ADD COLUMN IF NOT EXISTS id_categoria INT NULL;
ALTER TABLE gstpr_iso_categoria ADD COLUMN IF NOT EXISTS categoria VARCHAR(100) NULL;
ALTER TABLE gstpr_iso_servicio ADD COLUMN IF NOT EXISTS id_servicio INT NULL;
ALTER TABLE gstpr_iso_servicio ADD COLUMN IF NOT EXISTS servicio VARCHAR(100) NULL;
ALTER TABLE gstpr_iso_especificacion ADD COLUMN IF NOT EXISTS id_especificacion INT NULL;
ALTER TABLE gstpr_iso_especificacion ADD COLUMN IF NOT EXISTS especificacion VARCHAR(100) NULL;
ALTER TABLE gstpr_iso_material ADD COLUMN IF NOT EXISTS id_material INT NULL;
ALTER TABLE gstpr_iso_material ADD COLUMN IF NOT EXISTS material VARCHAR(100) NULL;
ALTER TABLE gstpr_iso_tipo_union ADD COLUMN IF NOT EXISTS id_tipo_union INT NULL;
ALTER TABLE gstpr_iso_tipo_union ADD COLUMN IF NOT EXISTS tipo_union VARCHAR(100) NULL;
ALTER TABLE gstpr_iso_zonas_trabajo ADD COLUMN IF NOT EXISTS id_zona_trabajo INT NULL;
ALTER TABLE gstpr_iso_zonas_trabajo ADD COLUMN IF NOT EXISTS zona_trabajo VARCHAR(100) NULL;
ALTER TABLE gstpr_iso_schedule ADD COLUMN IF NOT EXISTS id_schedule INT NULL;
ALTER TABLE gstpr_iso_schedule ADD COLUMN IF NOT EXISTS schedule VARCHAR(100) NULL;
ALTER TABLE gstpr_iso_rating ADD COLUMN IF NOT EXISTS id_rating INT NULL;
ALTER TABLE gstpr_iso_rating ADD COLUMN IF NOT EXISTS rating VARCHAR(100) NULL;
ALTER TABLE gstpr_iso_codigo_repeticion ADD COLUMN IF NOT EXISTS id_cod_repeticion INT NULL;
ALTER TABLE gstpr_iso_codigo_repeticion ADD COLUMN IF NOT EXISTS cod_repeticion VARCHAR(20) NULL;
ALTER TABLE gstpr_calidad_circuitos ADD COLUMN IF NOT EXISTS id_circuito INT NULL;
ALTER TABLE gstpr_calidad_circuitos ADD COLUMN IF NOT EXISTS numero_circuito VARCHAR(100) NULL;
ALTER TABLE gstpr_calidad_material_base ADD COLUMN IF NOT EXISTS id_material_base INT NULL;
ALTER TABLE gstpr_calidad_material_base ADD COLUMN IF NOT EXISTS material_base VARCHAR(100) NULL;
ALTER TABLE gstpr_calidad_material_base ADD COLUMN IF NOT EXISTS materialbase_aporte VARCHAR(30) NULL;
ALTER TABLE gstpr_prod_list_ordenfabricacion ADD COLUMN IF NOT EXISTS id_orden_fabricacion INT NULL;
ALTER TABLE gstpr_prod_list_ordenfabricacion ADD COLUMN IF NOT EXISTS id_asunto INT NULL;
ALTER TABLE gstpr_prod_list_ordenfabricacion ADD COLUMN IF NOT EXISTS responsable INT NULL;
ALTER TABLE gstpr_prod_list_ordenfabricacion ADD COLUMN IF NOT EXISTS u_crear INT NULL;
ALTER TABLE gstpr_prod_list_ordenfabricacion ADD COLUMN IF NOT EXISTS f_crear DATETIME NULL;
ALTER TABLE gstpr_prod_list_ordenfabricacion ADD COLUMN IF NOT EXISTS f_fabricar DATE NULL;
ALTER TABLE gstpr_prod_list_ordenfabricacion ADD COLUMN IF NOT EXISTS f_eliminar DATETIME NULL;
ALTER TABLE gstpr_prod_list_ordenfabricacion ADD COLUMN IF NOT EXISTS u_eliminar INT NULL;
ALTER TABLE gstpr_prod_list_listademateriales ADD COLUMN IF NOT EXISTS id_lista_mat INT NULL;
ALTER TABLE gstpr_prod_list_listademateriales ADD COLUMN IF NOT EXISTS lista_materiales VARCHAR(150) NULL;
ALTER TABLE gstpr_prod_list_listademateriales ADD COLUMN IF NOT EXISTS id_asunto INT NULL;
ALTER TABLE gstpr_prod_list_listademateriales ADD COLUMN IF NOT EXISTS f_eliminar DATETIME NULL;
ALTER TABLE gstpr_prod_list_material_cliente ADD COLUMN IF NOT EXISTS id_material INT NULL;
ALTER TABLE gstpr_prod_list_material_cliente ADD COLUMN IF NOT EXISTS cod_material_cliente VARCHAR(100) NULL;
ALTER TABLE gstpr_prod_list_material_cliente ADD COLUMN IF NOT EXISTS descripcion VARCHAR(255) NULL;
ALTER TABLE gstpr_prod_list_material_cliente ADD COLUMN IF NOT EXISTS Estandar DECIMAL(10,2) NULL;
ALTER TABLE gstpr_prod_list_elementosdelalista ADD COLUMN IF NOT EXISTS id_elementos_lista INT NULL;
ALTER TABLE gstpr_prod_list_elementosdelalista ADD COLUMN IF NOT EXISTS id_lista INT NULL;
ALTER TABLE gstpr_prod_list_elementosdelalista ADD COLUMN IF NOT EXISTS id_material INT NULL;
ALTER TABLE gstpr_prod_list_elementosdelalista ADD COLUMN IF NOT EXISTS fecha_limite DATE NULL;
ALTER TABLE gstpr_prod_list_estadoselementos ADD COLUMN IF NOT EXISTS id_estado_elemento INT NULL;
ALTER TABLE gstpr_prod_list_estadoselementos ADD COLUMN IF NOT EXISTS id_elemento INT NULL;
ALTER TABLE gstpr_prod_list_despiece ADD COLUMN IF NOT EXISTS id_despiece INT NULL;
ALTER TABLE gstpr_prod_list_despiece ADD COLUMN IF NOT EXISTS id_elementos_lista INT NULL;
ALTER TABLE gstpr_prod_list_despiece ADD COLUMN IF NOT EXISTS cantidad DECIMAL(10,2) NULL;
ALTER TABLE gstpr_prod_list_despiece ADD COLUMN IF NOT EXISTS largo DECIMAL(10,2) NULL;
ALTER TABLE gstpr_prod_list_despiece ADD COLUMN IF NOT EXISTS pz_resto DECIMAL(10,2) NULL;
ALTER TABLE gstpr_prod_list_despiece ADD COLUMN IF NOT EXISTS pz_enteras DECIMAL(10,2) NULL;
ALTER TABLE gstpr_prod_list_despiece ADD COLUMN IF NOT EXISTS origen INT NULL;
ALTER TABLE gstpr_prod_list_despiece ADD COLUMN IF NOT EXISTS id_resto INT NULL;
ALTER TABLE gstpr_prod_list_despiece ADD COLUMN IF NOT EXISTS usuario INT NULL;
ALTER TABLE gstpr_prod_list_despiece ADD COLUMN IF NOT EXISTS fecha_alta DATETIME NULL;
ALTER TABLE gstpr_prod_list_despiece ADD COLUMN IF NOT EXISTS reservado INT NULL;
ALTER TABLE gstpr_prod_list_despiece ADD COLUMN IF NOT EXISTS id_reserva VARCHAR(50) NULL;
ALTER TABLE gstpr_prod_list_despiece ADD COLUMN IF NOT EXISTS pasa_a_despiece TINYINT NULL;
ALTER TABLE gstpr_prod_list_despiece ADD COLUMN IF NOT EXISTS cantidad_asignada DECIMAL(10,2) NULL;
ALTER TABLE gstpr_prod_list_asignacionmateriales ADD COLUMN IF NOT EXISTS id_asign_materiales INT NULL;
ALTER TABLE gstpr_prod_list_asignacionmateriales ADD COLUMN IF NOT EXISTS id_union INT NULL;
ALTER TABLE gstpr_prod_list_asignacionmateriales ADD COLUMN IF NOT EXISTS id_material1 INT NULL;
ALTER TABLE gstpr_prod_list_asignacionmateriales ADD COLUMN IF NOT EXISTS id_material2 INT NULL;
ALTER TABLE gstpr_prod_list_asignacionmateriales ADD COLUMN IF NOT EXISTS punto_conexion VARCHAR(50) NULL;
ALTER TABLE gstpr_prod_list_asignacionmateriales ADD COLUMN IF NOT EXISTS id_usuario INT NULL;
ALTER TABLE gstpr_prod_list_asignacionmateriales ADD COLUMN IF NOT EXISTS fecha DATETIME NULL;
ALTER TABLE gstpr_prod_list_asignacionmateriales ADD COLUMN IF NOT EXISTS fecha_quitar_asignacion DATETIME NULL;
ALTER TABLE gstpr_prod_list_asignacionmateriales ADD COLUMN IF NOT EXISTS id_orden_fabricacion INT NULL;

-- ==== welding book and welder qualification ====
-- NorlalorWeldingBook, HomologacionSoldador and their query/insert classes. Each table is also completed column by
-- column, since other areas create some of them. The circuit list (GetDesgloseIsometricos) reads the drawing columns
-- from gstpr_calidad_circuitos too, so that table carries them (empty).
CREATE TABLE IF NOT EXISTS gstpr_iso_isometricos (
  id_isometrico INT NOT NULL AUTO_INCREMENT PRIMARY KEY,
  cod_isometrico VARCHAR(150) NULL,
  id_diametro INT NULL,
  id_system INT NULL,
  id_unidad INT NULL,
  id_modulo INT NULL,
  id_linea INT NULL,
  id_hoja INT NULL,
  id_categoria INT NULL,
  id_servicio INT NULL,
  id_especificacion INT NULL,
  id_material INT NULL,
  plano VARCHAR(200) NULL,
  Observaciones TEXT NULL,
  id_asunto INT NULL,
  id_obra_generica INT NULL,
  id_empleado_crear INT NULL,
  fecha_creacion DATETIME NULL,
  empleado_crear INT NULL,
  fecha_crear DATETIME NULL,
  empleado_modificar INT NULL,
  fecha_modificar DATETIME NULL,
  empleado_anular INT NULL,
  fecha_anular DATETIME NULL,
  empleado_eliminar INT NULL,
  id_empleado_eliminar INT NULL,
  fecha_eliminar DATETIME NULL
) DEFAULT CHARSET=utf8mb4;
ALTER TABLE gstpr_iso_isometricos
  ADD COLUMN IF NOT EXISTS cod_isometrico VARCHAR(150) NULL,
  ADD COLUMN IF NOT EXISTS id_diametro INT NULL,
  ADD COLUMN IF NOT EXISTS id_system INT NULL,
  ADD COLUMN IF NOT EXISTS id_unidad INT NULL,
  ADD COLUMN IF NOT EXISTS id_modulo INT NULL,
  ADD COLUMN IF NOT EXISTS id_linea INT NULL,
  ADD COLUMN IF NOT EXISTS id_hoja INT NULL,
  ADD COLUMN IF NOT EXISTS id_categoria INT NULL,
  ADD COLUMN IF NOT EXISTS id_servicio INT NULL,
  ADD COLUMN IF NOT EXISTS id_especificacion INT NULL,
  ADD COLUMN IF NOT EXISTS id_material INT NULL,
  ADD COLUMN IF NOT EXISTS plano VARCHAR(200) NULL,
  ADD COLUMN IF NOT EXISTS Observaciones TEXT NULL,
  ADD COLUMN IF NOT EXISTS id_asunto INT NULL,
  ADD COLUMN IF NOT EXISTS id_obra_generica INT NULL,
  ADD COLUMN IF NOT EXISTS id_empleado_crear INT NULL,
  ADD COLUMN IF NOT EXISTS fecha_creacion DATETIME NULL,
  ADD COLUMN IF NOT EXISTS empleado_crear INT NULL,
  ADD COLUMN IF NOT EXISTS fecha_crear DATETIME NULL,
  ADD COLUMN IF NOT EXISTS empleado_modificar INT NULL,
  ADD COLUMN IF NOT EXISTS fecha_modificar DATETIME NULL,
  ADD COLUMN IF NOT EXISTS empleado_anular INT NULL,
  ADD COLUMN IF NOT EXISTS fecha_anular DATETIME NULL,
  ADD COLUMN IF NOT EXISTS empleado_eliminar INT NULL,
  ADD COLUMN IF NOT EXISTS id_empleado_eliminar INT NULL,
  ADD COLUMN IF NOT EXISTS fecha_eliminar DATETIME NULL;
CREATE TABLE IF NOT EXISTS gstpr_iso_revision (
  id_revision INT NOT NULL AUTO_INCREMENT PRIMARY KEY,
  id_isometrico INT NULL,
  revision INT NULL,
  revision_texto VARCHAR(50) NULL,
  fecha_revision DATETIME NULL,
  observaciones TEXT NULL
) DEFAULT CHARSET=utf8mb4;
ALTER TABLE gstpr_iso_revision
  ADD COLUMN IF NOT EXISTS id_isometrico INT NULL,
  ADD COLUMN IF NOT EXISTS revision INT NULL,
  ADD COLUMN IF NOT EXISTS revision_texto VARCHAR(50) NULL,
  ADD COLUMN IF NOT EXISTS fecha_revision DATETIME NULL,
  ADD COLUMN IF NOT EXISTS observaciones TEXT NULL;
CREATE TABLE IF NOT EXISTS gstpr_iso_union (
  id_union INT NOT NULL AUTO_INCREMENT PRIMARY KEY,
  cod_union VARCHAR(50) NULL,
  id_isometrico INT NULL,
  id_diametro INT NULL,
  Observaciones TEXT NULL,
  id_tipo_union INT NULL,
  id_zona_trabajo INT NULL,
  id_schedule INT NULL,
  id_rating INT NULL,
  id_material INT NULL,
  id_circuito INT NULL,
  spool INT NULL,
  Pieza1 INT NULL,
  Pieza2 INT NULL,
  Tie_in VARCHAR(100) NULL,
  pulgadas_equivalentes DECIMAL(12,3) NULL,
  id_revision_creacion INT NULL,
  id_revision_eliminacion INT NULL,
  id_cod_repeticion INT NULL,
  id_union_critica INT NULL,
  id_tipo_conexion INT NULL,
  fecha_creacion DATETIME NULL,
  empleado_crear INT NULL,
  fecha_crear DATETIME NULL,
  empleado_modificar INT NULL,
  fecha_modificar DATETIME NULL,
  empleado_anular INT NULL,
  fecha_anular DATETIME NULL,
  empleado_eliminar INT NULL,
  id_empleado_eliminar INT NULL,
  fecha_eliminar DATETIME NULL
) DEFAULT CHARSET=utf8mb4;
ALTER TABLE gstpr_iso_union
  ADD COLUMN IF NOT EXISTS cod_union VARCHAR(50) NULL,
  ADD COLUMN IF NOT EXISTS id_isometrico INT NULL,
  ADD COLUMN IF NOT EXISTS id_diametro INT NULL,
  ADD COLUMN IF NOT EXISTS Observaciones TEXT NULL,
  ADD COLUMN IF NOT EXISTS id_tipo_union INT NULL,
  ADD COLUMN IF NOT EXISTS id_zona_trabajo INT NULL,
  ADD COLUMN IF NOT EXISTS id_schedule INT NULL,
  ADD COLUMN IF NOT EXISTS id_rating INT NULL,
  ADD COLUMN IF NOT EXISTS id_material INT NULL,
  ADD COLUMN IF NOT EXISTS id_circuito INT NULL,
  ADD COLUMN IF NOT EXISTS spool INT NULL,
  ADD COLUMN IF NOT EXISTS Pieza1 INT NULL,
  ADD COLUMN IF NOT EXISTS Pieza2 INT NULL,
  ADD COLUMN IF NOT EXISTS Tie_in VARCHAR(100) NULL,
  ADD COLUMN IF NOT EXISTS pulgadas_equivalentes DECIMAL(12,3) NULL,
  ADD COLUMN IF NOT EXISTS id_revision_creacion INT NULL,
  ADD COLUMN IF NOT EXISTS id_revision_eliminacion INT NULL,
  ADD COLUMN IF NOT EXISTS id_cod_repeticion INT NULL,
  ADD COLUMN IF NOT EXISTS id_union_critica INT NULL,
  ADD COLUMN IF NOT EXISTS id_tipo_conexion INT NULL,
  ADD COLUMN IF NOT EXISTS fecha_creacion DATETIME NULL,
  ADD COLUMN IF NOT EXISTS empleado_crear INT NULL,
  ADD COLUMN IF NOT EXISTS fecha_crear DATETIME NULL,
  ADD COLUMN IF NOT EXISTS empleado_modificar INT NULL,
  ADD COLUMN IF NOT EXISTS fecha_modificar DATETIME NULL,
  ADD COLUMN IF NOT EXISTS empleado_anular INT NULL,
  ADD COLUMN IF NOT EXISTS fecha_anular DATETIME NULL,
  ADD COLUMN IF NOT EXISTS empleado_eliminar INT NULL,
  ADD COLUMN IF NOT EXISTS id_empleado_eliminar INT NULL,
  ADD COLUMN IF NOT EXISTS fecha_eliminar DATETIME NULL;
CREATE TABLE IF NOT EXISTS gstpr_iso_spool (
  id_spool INT NOT NULL AUTO_INCREMENT PRIMARY KEY,
  spool VARCHAR(100) NULL,
  empleado_tramear INT NULL,
  fecha_trameado DATE NULL,
  id_isometrico INT NULL,
  id_empleado_crear INT NULL,
  fecha_creacion DATETIME NULL,
  Observaciones TEXT NULL,
  empleado_crear INT NULL,
  fecha_crear DATETIME NULL,
  empleado_modificar INT NULL,
  fecha_modificar DATETIME NULL,
  empleado_anular INT NULL,
  fecha_anular DATETIME NULL,
  empleado_eliminar INT NULL,
  id_empleado_eliminar INT NULL,
  fecha_eliminar DATETIME NULL
) DEFAULT CHARSET=utf8mb4;
ALTER TABLE gstpr_iso_spool
  ADD COLUMN IF NOT EXISTS spool VARCHAR(100) NULL,
  ADD COLUMN IF NOT EXISTS empleado_tramear INT NULL,
  ADD COLUMN IF NOT EXISTS fecha_trameado DATE NULL,
  ADD COLUMN IF NOT EXISTS id_isometrico INT NULL,
  ADD COLUMN IF NOT EXISTS id_empleado_crear INT NULL,
  ADD COLUMN IF NOT EXISTS fecha_creacion DATETIME NULL,
  ADD COLUMN IF NOT EXISTS Observaciones TEXT NULL,
  ADD COLUMN IF NOT EXISTS empleado_crear INT NULL,
  ADD COLUMN IF NOT EXISTS fecha_crear DATETIME NULL,
  ADD COLUMN IF NOT EXISTS empleado_modificar INT NULL,
  ADD COLUMN IF NOT EXISTS fecha_modificar DATETIME NULL,
  ADD COLUMN IF NOT EXISTS empleado_anular INT NULL,
  ADD COLUMN IF NOT EXISTS fecha_anular DATETIME NULL,
  ADD COLUMN IF NOT EXISTS empleado_eliminar INT NULL,
  ADD COLUMN IF NOT EXISTS id_empleado_eliminar INT NULL,
  ADD COLUMN IF NOT EXISTS fecha_eliminar DATETIME NULL;
CREATE TABLE IF NOT EXISTS gstpr_iso_linea (
  id_linea INT NOT NULL AUTO_INCREMENT PRIMARY KEY,
  linea VARCHAR(150) NULL,
  Observaciones TEXT NULL,
  id_asunto INT NULL,
  cliente INT NULL,
  centro INT NULL,
  obra_generica INT NULL,
  id_empleado_crear INT NULL,
  fecha_crear DATETIME NULL,
  empleado_crear INT NULL,
  fecha_crear DATETIME NULL,
  empleado_modificar INT NULL,
  fecha_modificar DATETIME NULL,
  empleado_anular INT NULL,
  fecha_anular DATETIME NULL,
  empleado_eliminar INT NULL,
  id_empleado_eliminar INT NULL,
  fecha_eliminar DATETIME NULL
) DEFAULT CHARSET=utf8mb4;
ALTER TABLE gstpr_iso_linea
  ADD COLUMN IF NOT EXISTS linea VARCHAR(150) NULL,
  ADD COLUMN IF NOT EXISTS Observaciones TEXT NULL,
  ADD COLUMN IF NOT EXISTS id_asunto INT NULL,
  ADD COLUMN IF NOT EXISTS cliente INT NULL,
  ADD COLUMN IF NOT EXISTS centro INT NULL,
  ADD COLUMN IF NOT EXISTS obra_generica INT NULL,
  ADD COLUMN IF NOT EXISTS id_empleado_crear INT NULL,
  ADD COLUMN IF NOT EXISTS fecha_crear DATETIME NULL,
  ADD COLUMN IF NOT EXISTS empleado_crear INT NULL,
  ADD COLUMN IF NOT EXISTS fecha_crear DATETIME NULL,
  ADD COLUMN IF NOT EXISTS empleado_modificar INT NULL,
  ADD COLUMN IF NOT EXISTS fecha_modificar DATETIME NULL,
  ADD COLUMN IF NOT EXISTS empleado_anular INT NULL,
  ADD COLUMN IF NOT EXISTS fecha_anular DATETIME NULL,
  ADD COLUMN IF NOT EXISTS empleado_eliminar INT NULL,
  ADD COLUMN IF NOT EXISTS id_empleado_eliminar INT NULL,
  ADD COLUMN IF NOT EXISTS fecha_eliminar DATETIME NULL;
CREATE TABLE IF NOT EXISTS gstpr_iso_system (
  id_system INT NOT NULL AUTO_INCREMENT PRIMARY KEY,
  system VARCHAR(150) NULL,
  id_asunto INT NULL,
  cliente INT NULL,
  centro INT NULL,
  obra_generica INT NULL,
  id_empleado_crear INT NULL,
  fecha_crear DATETIME NULL
) DEFAULT CHARSET=utf8mb4;
ALTER TABLE gstpr_iso_system
  ADD COLUMN IF NOT EXISTS system VARCHAR(150) NULL,
  ADD COLUMN IF NOT EXISTS id_asunto INT NULL,
  ADD COLUMN IF NOT EXISTS cliente INT NULL,
  ADD COLUMN IF NOT EXISTS centro INT NULL,
  ADD COLUMN IF NOT EXISTS obra_generica INT NULL,
  ADD COLUMN IF NOT EXISTS id_empleado_crear INT NULL,
  ADD COLUMN IF NOT EXISTS fecha_crear DATETIME NULL;
CREATE TABLE IF NOT EXISTS gstpr_iso_unidad (
  id_unidad INT NOT NULL AUTO_INCREMENT PRIMARY KEY,
  unidad VARCHAR(150) NULL,
  id_asunto INT NULL,
  cliente INT NULL,
  centro INT NULL,
  obra_generica INT NULL,
  id_empleado_crear INT NULL,
  fecha_crear DATETIME NULL
) DEFAULT CHARSET=utf8mb4;
ALTER TABLE gstpr_iso_unidad
  ADD COLUMN IF NOT EXISTS unidad VARCHAR(150) NULL,
  ADD COLUMN IF NOT EXISTS id_asunto INT NULL,
  ADD COLUMN IF NOT EXISTS cliente INT NULL,
  ADD COLUMN IF NOT EXISTS centro INT NULL,
  ADD COLUMN IF NOT EXISTS obra_generica INT NULL,
  ADD COLUMN IF NOT EXISTS id_empleado_crear INT NULL,
  ADD COLUMN IF NOT EXISTS fecha_crear DATETIME NULL;
CREATE TABLE IF NOT EXISTS gstpr_iso_modulo (
  id_modulo INT NOT NULL AUTO_INCREMENT PRIMARY KEY,
  modulo VARCHAR(150) NULL,
  id_asunto INT NULL,
  cliente INT NULL,
  centro INT NULL,
  obra_generica INT NULL,
  id_empleado_crear INT NULL,
  fecha_crear DATETIME NULL
) DEFAULT CHARSET=utf8mb4;
ALTER TABLE gstpr_iso_modulo
  ADD COLUMN IF NOT EXISTS modulo VARCHAR(150) NULL,
  ADD COLUMN IF NOT EXISTS id_asunto INT NULL,
  ADD COLUMN IF NOT EXISTS cliente INT NULL,
  ADD COLUMN IF NOT EXISTS centro INT NULL,
  ADD COLUMN IF NOT EXISTS obra_generica INT NULL,
  ADD COLUMN IF NOT EXISTS id_empleado_crear INT NULL,
  ADD COLUMN IF NOT EXISTS fecha_crear DATETIME NULL;
CREATE TABLE IF NOT EXISTS gstpr_iso_hoja (
  id_hoja INT NOT NULL AUTO_INCREMENT PRIMARY KEY,
  hoja VARCHAR(150) NULL,
  id_asunto INT NULL,
  cliente INT NULL,
  centro INT NULL,
  obra_generica INT NULL,
  id_empleado_crear INT NULL,
  fecha_crear DATETIME NULL
) DEFAULT CHARSET=utf8mb4;
ALTER TABLE gstpr_iso_hoja
  ADD COLUMN IF NOT EXISTS hoja VARCHAR(150) NULL,
  ADD COLUMN IF NOT EXISTS id_asunto INT NULL,
  ADD COLUMN IF NOT EXISTS cliente INT NULL,
  ADD COLUMN IF NOT EXISTS centro INT NULL,
  ADD COLUMN IF NOT EXISTS obra_generica INT NULL,
  ADD COLUMN IF NOT EXISTS id_empleado_crear INT NULL,
  ADD COLUMN IF NOT EXISTS fecha_crear DATETIME NULL;
CREATE TABLE IF NOT EXISTS gstpr_iso_categoria (
  id_categoria INT NOT NULL AUTO_INCREMENT PRIMARY KEY,
  categoria VARCHAR(150) NULL,
  id_asunto INT NULL,
  cliente INT NULL,
  centro INT NULL,
  obra_generica INT NULL,
  id_empleado_crear INT NULL,
  fecha_crear DATETIME NULL
) DEFAULT CHARSET=utf8mb4;
ALTER TABLE gstpr_iso_categoria
  ADD COLUMN IF NOT EXISTS categoria VARCHAR(150) NULL,
  ADD COLUMN IF NOT EXISTS id_asunto INT NULL,
  ADD COLUMN IF NOT EXISTS cliente INT NULL,
  ADD COLUMN IF NOT EXISTS centro INT NULL,
  ADD COLUMN IF NOT EXISTS obra_generica INT NULL,
  ADD COLUMN IF NOT EXISTS id_empleado_crear INT NULL,
  ADD COLUMN IF NOT EXISTS fecha_crear DATETIME NULL;
CREATE TABLE IF NOT EXISTS gstpr_iso_servicio (
  id_servicio INT NOT NULL AUTO_INCREMENT PRIMARY KEY,
  servicio VARCHAR(150) NULL,
  id_asunto INT NULL,
  cliente INT NULL,
  centro INT NULL,
  obra_generica INT NULL,
  id_empleado_crear INT NULL,
  fecha_crear DATETIME NULL
) DEFAULT CHARSET=utf8mb4;
ALTER TABLE gstpr_iso_servicio
  ADD COLUMN IF NOT EXISTS servicio VARCHAR(150) NULL,
  ADD COLUMN IF NOT EXISTS id_asunto INT NULL,
  ADD COLUMN IF NOT EXISTS cliente INT NULL,
  ADD COLUMN IF NOT EXISTS centro INT NULL,
  ADD COLUMN IF NOT EXISTS obra_generica INT NULL,
  ADD COLUMN IF NOT EXISTS id_empleado_crear INT NULL,
  ADD COLUMN IF NOT EXISTS fecha_crear DATETIME NULL;
CREATE TABLE IF NOT EXISTS gstpr_iso_especificacion (
  id_especificacion INT NOT NULL AUTO_INCREMENT PRIMARY KEY,
  especificacion VARCHAR(150) NULL,
  id_asunto INT NULL,
  cliente INT NULL,
  centro INT NULL,
  obra_generica INT NULL,
  id_empleado_crear INT NULL,
  fecha_crear DATETIME NULL
) DEFAULT CHARSET=utf8mb4;
ALTER TABLE gstpr_iso_especificacion
  ADD COLUMN IF NOT EXISTS especificacion VARCHAR(150) NULL,
  ADD COLUMN IF NOT EXISTS id_asunto INT NULL,
  ADD COLUMN IF NOT EXISTS cliente INT NULL,
  ADD COLUMN IF NOT EXISTS centro INT NULL,
  ADD COLUMN IF NOT EXISTS obra_generica INT NULL,
  ADD COLUMN IF NOT EXISTS id_empleado_crear INT NULL,
  ADD COLUMN IF NOT EXISTS fecha_crear DATETIME NULL;
CREATE TABLE IF NOT EXISTS gstpr_iso_material (
  id_material INT NOT NULL AUTO_INCREMENT PRIMARY KEY,
  material VARCHAR(150) NULL,
  id_material_end INT NULL,
  id_asunto INT NULL,
  cliente INT NULL,
  centro INT NULL,
  obra_generica INT NULL,
  id_empleado_crear INT NULL,
  fecha_crear DATETIME NULL
) DEFAULT CHARSET=utf8mb4;
ALTER TABLE gstpr_iso_material
  ADD COLUMN IF NOT EXISTS material VARCHAR(150) NULL,
  ADD COLUMN IF NOT EXISTS id_material_end INT NULL,
  ADD COLUMN IF NOT EXISTS id_asunto INT NULL,
  ADD COLUMN IF NOT EXISTS cliente INT NULL,
  ADD COLUMN IF NOT EXISTS centro INT NULL,
  ADD COLUMN IF NOT EXISTS obra_generica INT NULL,
  ADD COLUMN IF NOT EXISTS id_empleado_crear INT NULL,
  ADD COLUMN IF NOT EXISTS fecha_crear DATETIME NULL;
CREATE TABLE IF NOT EXISTS gstpr_iso_materiales_end (
  id_materiales_porcentaje_end INT NOT NULL AUTO_INCREMENT PRIMARY KEY,
  materiales_end VARCHAR(50) NULL
) DEFAULT CHARSET=utf8mb4;
ALTER TABLE gstpr_iso_materiales_end
  ADD COLUMN IF NOT EXISTS materiales_end VARCHAR(50) NULL;
CREATE TABLE IF NOT EXISTS gstpr_iso_diametros (
  id_diametro INT NOT NULL AUTO_INCREMENT PRIMARY KEY,
  diametro_pulgadas VARCHAR(20) NULL,
  diametro_centesimal DECIMAL(10,3) NULL,
  placas INT NULL
) DEFAULT CHARSET=utf8mb4;
ALTER TABLE gstpr_iso_diametros
  ADD COLUMN IF NOT EXISTS diametro_pulgadas VARCHAR(20) NULL,
  ADD COLUMN IF NOT EXISTS diametro_centesimal DECIMAL(10,3) NULL,
  ADD COLUMN IF NOT EXISTS placas INT NULL;
CREATE TABLE IF NOT EXISTS gstpr_iso_schedule (
  id_schedule INT NOT NULL AUTO_INCREMENT PRIMARY KEY,
  `schedule` VARCHAR(50) NULL
) DEFAULT CHARSET=utf8mb4;
ALTER TABLE gstpr_iso_schedule
  ADD COLUMN IF NOT EXISTS `schedule` VARCHAR(50) NULL;
CREATE TABLE IF NOT EXISTS gstpr_iso_rating (
  id_rating INT NOT NULL AUTO_INCREMENT PRIMARY KEY,
  rating VARCHAR(50) NULL,
  rating_formato VARCHAR(50) NULL
) DEFAULT CHARSET=utf8mb4;
ALTER TABLE gstpr_iso_rating
  ADD COLUMN IF NOT EXISTS rating VARCHAR(50) NULL,
  ADD COLUMN IF NOT EXISTS rating_formato VARCHAR(50) NULL;
CREATE TABLE IF NOT EXISTS gstpr_iso_tipo_union (
  id_tipo_union INT NOT NULL AUTO_INCREMENT PRIMARY KEY,
  tipo_union VARCHAR(100) NULL
) DEFAULT CHARSET=utf8mb4;
ALTER TABLE gstpr_iso_tipo_union
  ADD COLUMN IF NOT EXISTS tipo_union VARCHAR(100) NULL;
CREATE TABLE IF NOT EXISTS gstpr_iso_zonas_trabajo (
  id_zona_trabajo INT NOT NULL AUTO_INCREMENT PRIMARY KEY,
  zona_trabajo VARCHAR(100) NULL
) DEFAULT CHARSET=utf8mb4;
ALTER TABLE gstpr_iso_zonas_trabajo
  ADD COLUMN IF NOT EXISTS zona_trabajo VARCHAR(100) NULL;
CREATE TABLE IF NOT EXISTS gstpr_iso_tipo_aislamiento (
  id_tipo_aislamiento_isometrico INT NOT NULL AUTO_INCREMENT PRIMARY KEY,
  tipo_aislamiento VARCHAR(100) NULL,
  codigo_aislamiento VARCHAR(50) NULL,
  id_asunto INT NULL,
  cliente INT NULL,
  centro INT NULL,
  obra_generica INT NULL,
  id_empleado_crear INT NULL,
  fecha_crear DATETIME NULL
) DEFAULT CHARSET=utf8mb4;
ALTER TABLE gstpr_iso_tipo_aislamiento
  ADD COLUMN IF NOT EXISTS tipo_aislamiento VARCHAR(100) NULL,
  ADD COLUMN IF NOT EXISTS codigo_aislamiento VARCHAR(50) NULL,
  ADD COLUMN IF NOT EXISTS id_asunto INT NULL,
  ADD COLUMN IF NOT EXISTS cliente INT NULL,
  ADD COLUMN IF NOT EXISTS centro INT NULL,
  ADD COLUMN IF NOT EXISTS obra_generica INT NULL,
  ADD COLUMN IF NOT EXISTS id_empleado_crear INT NULL,
  ADD COLUMN IF NOT EXISTS fecha_crear DATETIME NULL;
CREATE TABLE IF NOT EXISTS gstpr_iso_espesor_aislamiento (
  id_espesor_aislamiento INT NOT NULL AUTO_INCREMENT PRIMARY KEY,
  espesor_aislamiento VARCHAR(100) NULL,
  id_asunto INT NULL,
  cliente INT NULL,
  centro INT NULL,
  obra_generica INT NULL,
  id_empleado_crear INT NULL,
  fecha_crear DATETIME NULL
) DEFAULT CHARSET=utf8mb4;
ALTER TABLE gstpr_iso_espesor_aislamiento
  ADD COLUMN IF NOT EXISTS espesor_aislamiento VARCHAR(100) NULL,
  ADD COLUMN IF NOT EXISTS id_asunto INT NULL,
  ADD COLUMN IF NOT EXISTS cliente INT NULL,
  ADD COLUMN IF NOT EXISTS centro INT NULL,
  ADD COLUMN IF NOT EXISTS obra_generica INT NULL,
  ADD COLUMN IF NOT EXISTS id_empleado_crear INT NULL,
  ADD COLUMN IF NOT EXISTS fecha_crear DATETIME NULL;
CREATE TABLE IF NOT EXISTS gstpr_iso_sec_ejecucion (
  id_sec_ejecucion_isometrico INT NOT NULL AUTO_INCREMENT PRIMARY KEY,
  sec_ejecucion VARCHAR(100) NULL,
  id_asunto INT NULL,
  cliente INT NULL,
  centro INT NULL,
  obra_generica INT NULL,
  id_empleado_crear INT NULL,
  fecha_crear DATETIME NULL
) DEFAULT CHARSET=utf8mb4;
ALTER TABLE gstpr_iso_sec_ejecucion
  ADD COLUMN IF NOT EXISTS sec_ejecucion VARCHAR(100) NULL,
  ADD COLUMN IF NOT EXISTS id_asunto INT NULL,
  ADD COLUMN IF NOT EXISTS cliente INT NULL,
  ADD COLUMN IF NOT EXISTS centro INT NULL,
  ADD COLUMN IF NOT EXISTS obra_generica INT NULL,
  ADD COLUMN IF NOT EXISTS id_empleado_crear INT NULL,
  ADD COLUMN IF NOT EXISTS fecha_crear DATETIME NULL;
CREATE TABLE IF NOT EXISTS gstpr_iso_tipo_conexion_union (
  id_tipo_conexion_union INT NOT NULL AUTO_INCREMENT PRIMARY KEY,
  tipo_conexion_union VARCHAR(100) NULL
) DEFAULT CHARSET=utf8mb4;
ALTER TABLE gstpr_iso_tipo_conexion_union
  ADD COLUMN IF NOT EXISTS tipo_conexion_union VARCHAR(100) NULL;
CREATE TABLE IF NOT EXISTS gstpr_iso_union_critica (
  id_union_critica INT NOT NULL AUTO_INCREMENT PRIMARY KEY,
  union_critica VARCHAR(100) NULL
) DEFAULT CHARSET=utf8mb4;
ALTER TABLE gstpr_iso_union_critica
  ADD COLUMN IF NOT EXISTS union_critica VARCHAR(100) NULL;
CREATE TABLE IF NOT EXISTS gstpr_iso_codigo_repeticion (
  id_cod_repeticion INT NOT NULL AUTO_INCREMENT PRIMARY KEY,
  cod_repeticion VARCHAR(10) NULL
) DEFAULT CHARSET=utf8mb4;
ALTER TABLE gstpr_iso_codigo_repeticion
  ADD COLUMN IF NOT EXISTS cod_repeticion VARCHAR(10) NULL;
CREATE TABLE IF NOT EXISTS gstpr_prod_list_tipos_piezas (
  id_tipo_pieza INT NOT NULL AUTO_INCREMENT PRIMARY KEY,
  tipo_pieza VARCHAR(100) NULL,
  id_asunto INT NULL,
  cliente INT NULL,
  centro INT NULL,
  obra_generica INT NULL,
  id_empleado_crear INT NULL,
  fecha_crear DATETIME NULL
) DEFAULT CHARSET=utf8mb4;
ALTER TABLE gstpr_prod_list_tipos_piezas
  ADD COLUMN IF NOT EXISTS tipo_pieza VARCHAR(100) NULL,
  ADD COLUMN IF NOT EXISTS id_asunto INT NULL,
  ADD COLUMN IF NOT EXISTS cliente INT NULL,
  ADD COLUMN IF NOT EXISTS centro INT NULL,
  ADD COLUMN IF NOT EXISTS obra_generica INT NULL,
  ADD COLUMN IF NOT EXISTS id_empleado_crear INT NULL,
  ADD COLUMN IF NOT EXISTS fecha_crear DATETIME NULL;
CREATE TABLE IF NOT EXISTS gstpr_calidad_coeficientes_equivalentes (
  id_coeficiente INT NOT NULL AUTO_INCREMENT PRIMARY KEY,
  id_tipo_union INT NULL,
  id_diametro INT NULL,
  id_sch INT NULL,
  id_rating INT NULL,
  coeficiente DECIMAL(10,3) NULL
) DEFAULT CHARSET=utf8mb4;
ALTER TABLE gstpr_calidad_coeficientes_equivalentes
  ADD COLUMN IF NOT EXISTS id_tipo_union INT NULL,
  ADD COLUMN IF NOT EXISTS id_diametro INT NULL,
  ADD COLUMN IF NOT EXISTS id_sch INT NULL,
  ADD COLUMN IF NOT EXISTS id_rating INT NULL,
  ADD COLUMN IF NOT EXISTS coeficiente DECIMAL(10,3) NULL;
CREATE TABLE IF NOT EXISTS gstpr_calidad_circuitos (
  id_circuito INT NOT NULL AUTO_INCREMENT PRIMARY KEY,
  numero_circuito VARCHAR(100) NULL,
  id_isometrico INT NULL,
  cod_isometrico VARCHAR(150) NULL,
  id_diametro INT NULL,
  id_system INT NULL,
  id_unidad INT NULL,
  id_modulo INT NULL,
  id_linea INT NULL,
  id_hoja INT NULL,
  id_categoria INT NULL,
  id_servicio INT NULL,
  id_especificacion INT NULL,
  id_material INT NULL,
  plano VARCHAR(200) NULL,
  agrupacion_01 VARCHAR(100) NULL,
  agrupacion_02 VARCHAR(100) NULL,
  presion VARCHAR(50) NULL,
  tipo_prueba INT NULL,
  prueba_realizada TINYINT NULL,
  fecha_prueba DATE NULL,
  observaciones TEXT NULL,
  id_asunto INT NULL,
  id_obra_generica INT NULL,
  empleado_crear INT NULL,
  fecha_crear DATETIME NULL,
  empleado_modificar INT NULL,
  fecha_modificar DATETIME NULL,
  empleado_anular INT NULL,
  fecha_anular DATETIME NULL,
  empleado_eliminar INT NULL,
  id_empleado_eliminar INT NULL,
  fecha_eliminar DATETIME NULL
) DEFAULT CHARSET=utf8mb4;
ALTER TABLE gstpr_calidad_circuitos
  ADD COLUMN IF NOT EXISTS numero_circuito VARCHAR(100) NULL,
  ADD COLUMN IF NOT EXISTS id_isometrico INT NULL,
  ADD COLUMN IF NOT EXISTS cod_isometrico VARCHAR(150) NULL,
  ADD COLUMN IF NOT EXISTS id_diametro INT NULL,
  ADD COLUMN IF NOT EXISTS id_system INT NULL,
  ADD COLUMN IF NOT EXISTS id_unidad INT NULL,
  ADD COLUMN IF NOT EXISTS id_modulo INT NULL,
  ADD COLUMN IF NOT EXISTS id_linea INT NULL,
  ADD COLUMN IF NOT EXISTS id_hoja INT NULL,
  ADD COLUMN IF NOT EXISTS id_categoria INT NULL,
  ADD COLUMN IF NOT EXISTS id_servicio INT NULL,
  ADD COLUMN IF NOT EXISTS id_especificacion INT NULL,
  ADD COLUMN IF NOT EXISTS id_material INT NULL,
  ADD COLUMN IF NOT EXISTS plano VARCHAR(200) NULL,
  ADD COLUMN IF NOT EXISTS agrupacion_01 VARCHAR(100) NULL,
  ADD COLUMN IF NOT EXISTS agrupacion_02 VARCHAR(100) NULL,
  ADD COLUMN IF NOT EXISTS presion VARCHAR(50) NULL,
  ADD COLUMN IF NOT EXISTS tipo_prueba INT NULL,
  ADD COLUMN IF NOT EXISTS prueba_realizada TINYINT NULL,
  ADD COLUMN IF NOT EXISTS fecha_prueba DATE NULL,
  ADD COLUMN IF NOT EXISTS observaciones TEXT NULL,
  ADD COLUMN IF NOT EXISTS id_asunto INT NULL,
  ADD COLUMN IF NOT EXISTS id_obra_generica INT NULL,
  ADD COLUMN IF NOT EXISTS empleado_crear INT NULL,
  ADD COLUMN IF NOT EXISTS fecha_crear DATETIME NULL,
  ADD COLUMN IF NOT EXISTS empleado_modificar INT NULL,
  ADD COLUMN IF NOT EXISTS fecha_modificar DATETIME NULL,
  ADD COLUMN IF NOT EXISTS empleado_anular INT NULL,
  ADD COLUMN IF NOT EXISTS fecha_anular DATETIME NULL,
  ADD COLUMN IF NOT EXISTS empleado_eliminar INT NULL,
  ADD COLUMN IF NOT EXISTS id_empleado_eliminar INT NULL,
  ADD COLUMN IF NOT EXISTS fecha_eliminar DATETIME NULL;
CREATE TABLE IF NOT EXISTS gstpr_calidad_circuitos_pruebas (
  id_prueba INT NOT NULL AUTO_INCREMENT PRIMARY KEY,
  nombre_prueba VARCHAR(100) NULL
) DEFAULT CHARSET=utf8mb4;
ALTER TABLE gstpr_calidad_circuitos_pruebas
  ADD COLUMN IF NOT EXISTS nombre_prueba VARCHAR(100) NULL;
CREATE TABLE IF NOT EXISTS gstpr_config_asignar_isometrico (
  id_config_asignar_isometrico INT NOT NULL AUTO_INCREMENT PRIMARY KEY,
  id_isometrico INT NULL
) DEFAULT CHARSET=utf8mb4;
ALTER TABLE gstpr_config_asignar_isometrico
  ADD COLUMN IF NOT EXISTS id_isometrico INT NULL;
CREATE TABLE IF NOT EXISTS gstpr_config_asignar_circuito (
  id_config_asignar_circuito INT NOT NULL AUTO_INCREMENT PRIMARY KEY,
  id_circuito INT NULL
) DEFAULT CHARSET=utf8mb4;
ALTER TABLE gstpr_config_asignar_circuito
  ADD COLUMN IF NOT EXISTS id_circuito INT NULL;
-- The code names its key id_produccion_iso (InsertNorlalorWeldingBook, CompararDatosUnion, Consultas_OrdenFabricacion).
ALTER TABLE IF EXISTS gstpr_iso_produccion CHANGE COLUMN IF EXISTS id_produccion id_produccion_iso INT NOT NULL AUTO_INCREMENT;
CREATE TABLE IF NOT EXISTS gstpr_iso_produccion (
  id_produccion_iso INT NOT NULL AUTO_INCREMENT PRIMARY KEY,
  id_union INT NULL,
  armado1 INT NULL,
  armado2 INT NULL,
  fecha_armado DATE NULL,
  soldado1 INT NULL,
  soldado2 INT NULL,
  fecha_soldado DATE NULL,
  material_aporte INT NULL,
  id_wps INT NULL,
  id_colada1 INT NULL,
  id_colada2 INT NULL,
  orden_fabricacion INT NULL,
  fabricado TINYINT NULL,
  fecha_fabricado DATE NULL,
  id_cod_repeticion INT NULL,
  empleado_crear INT NULL,
  fecha_crear DATETIME NULL,
  empleado_modificar INT NULL,
  fecha_modificar DATETIME NULL,
  empleado_anular INT NULL,
  fecha_anular DATETIME NULL,
  empleado_eliminar INT NULL,
  id_empleado_eliminar INT NULL,
  fecha_eliminar DATETIME NULL
) DEFAULT CHARSET=utf8mb4;
ALTER TABLE gstpr_iso_produccion
  ADD COLUMN IF NOT EXISTS id_union INT NULL,
  ADD COLUMN IF NOT EXISTS armado1 INT NULL,
  ADD COLUMN IF NOT EXISTS armado2 INT NULL,
  ADD COLUMN IF NOT EXISTS fecha_armado DATE NULL,
  ADD COLUMN IF NOT EXISTS soldado1 INT NULL,
  ADD COLUMN IF NOT EXISTS soldado2 INT NULL,
  ADD COLUMN IF NOT EXISTS fecha_soldado DATE NULL,
  ADD COLUMN IF NOT EXISTS material_aporte INT NULL,
  ADD COLUMN IF NOT EXISTS id_wps INT NULL,
  ADD COLUMN IF NOT EXISTS id_colada1 INT NULL,
  ADD COLUMN IF NOT EXISTS id_colada2 INT NULL,
  ADD COLUMN IF NOT EXISTS orden_fabricacion INT NULL,
  ADD COLUMN IF NOT EXISTS fabricado TINYINT NULL,
  ADD COLUMN IF NOT EXISTS fecha_fabricado DATE NULL,
  ADD COLUMN IF NOT EXISTS id_cod_repeticion INT NULL,
  ADD COLUMN IF NOT EXISTS empleado_crear INT NULL,
  ADD COLUMN IF NOT EXISTS fecha_crear DATETIME NULL,
  ADD COLUMN IF NOT EXISTS empleado_modificar INT NULL,
  ADD COLUMN IF NOT EXISTS fecha_modificar DATETIME NULL,
  ADD COLUMN IF NOT EXISTS empleado_anular INT NULL,
  ADD COLUMN IF NOT EXISTS fecha_anular DATETIME NULL,
  ADD COLUMN IF NOT EXISTS empleado_eliminar INT NULL,
  ADD COLUMN IF NOT EXISTS id_empleado_eliminar INT NULL,
  ADD COLUMN IF NOT EXISTS fecha_eliminar DATETIME NULL;
CREATE TABLE IF NOT EXISTS gstpr_calidad_coladas (
  id_colada INT NOT NULL AUTO_INCREMENT PRIMARY KEY,
  colada VARCHAR(100) NULL,
  tipo_colada TINYINT NULL,
  asunto INT NULL
) DEFAULT CHARSET=utf8mb4;
ALTER TABLE gstpr_calidad_coladas
  ADD COLUMN IF NOT EXISTS colada VARCHAR(100) NULL,
  ADD COLUMN IF NOT EXISTS tipo_colada TINYINT NULL,
  ADD COLUMN IF NOT EXISTS asunto INT NULL;
CREATE TABLE IF NOT EXISTS gstpr_prod_list_ordenfabricacion (
  id_orden_fabricacion INT NOT NULL AUTO_INCREMENT PRIMARY KEY,
  orden_fabricacion VARCHAR(100) NULL
) DEFAULT CHARSET=utf8mb4;
ALTER TABLE gstpr_prod_list_ordenfabricacion
  ADD COLUMN IF NOT EXISTS orden_fabricacion VARCHAR(100) NULL;
CREATE TABLE IF NOT EXISTS historico_contratos (
  id_historico_contrato INT NOT NULL AUTO_INCREMENT PRIMARY KEY,
  cod_empleado INT NULL,
  f_alta DATE NULL,
  f_baja DATE NULL
) DEFAULT CHARSET=utf8mb4;
ALTER TABLE historico_contratos
  ADD COLUMN IF NOT EXISTS cod_empleado INT NULL,
  ADD COLUMN IF NOT EXISTS f_alta DATE NULL,
  ADD COLUMN IF NOT EXISTS f_baja DATE NULL;
CREATE TABLE IF NOT EXISTS gstpr_calidad_tipos_ensayos (
  id_ensayo INT NOT NULL AUTO_INCREMENT PRIMARY KEY,
  nombre_ensayo VARCHAR(100) NULL,
  mostrar_siempre TINYINT NULL,
  orden INT NULL
) DEFAULT CHARSET=utf8mb4;
ALTER TABLE gstpr_calidad_tipos_ensayos
  ADD COLUMN IF NOT EXISTS nombre_ensayo VARCHAR(100) NULL,
  ADD COLUMN IF NOT EXISTS mostrar_siempre TINYINT NULL,
  ADD COLUMN IF NOT EXISTS orden INT NULL;
CREATE TABLE IF NOT EXISTS gstpr_calidad_laboratorios (
  id_laboratorio INT NOT NULL AUTO_INCREMENT PRIMARY KEY,
  laboratorio VARCHAR(150) NULL
) DEFAULT CHARSET=utf8mb4;
ALTER TABLE gstpr_calidad_laboratorios
  ADD COLUMN IF NOT EXISTS laboratorio VARCHAR(150) NULL;
CREATE TABLE IF NOT EXISTS gstpr_calidad_remesas (
  id_remesa INT NOT NULL AUTO_INCREMENT PRIMARY KEY,
  remesa VARCHAR(150) NULL,
  fecha_aviso DATE NULL,
  fecha_ensayo DATE NULL,
  id_usuario_modif INT NULL,
  fecha_modificacion DATETIME NULL,
  id_asunto INT NULL,
  id_obra_generica INT NULL,
  id_laboratorio INT NULL
) DEFAULT CHARSET=utf8mb4;
ALTER TABLE gstpr_calidad_remesas
  ADD COLUMN IF NOT EXISTS remesa VARCHAR(150) NULL,
  ADD COLUMN IF NOT EXISTS fecha_aviso DATE NULL,
  ADD COLUMN IF NOT EXISTS fecha_ensayo DATE NULL,
  ADD COLUMN IF NOT EXISTS id_usuario_modif INT NULL,
  ADD COLUMN IF NOT EXISTS fecha_modificacion DATETIME NULL,
  ADD COLUMN IF NOT EXISTS id_asunto INT NULL,
  ADD COLUMN IF NOT EXISTS id_obra_generica INT NULL,
  ADD COLUMN IF NOT EXISTS id_laboratorio INT NULL;
CREATE TABLE IF NOT EXISTS gstpr_calidad_datos_remesa (
  id_ensayo_union INT NOT NULL AUTO_INCREMENT PRIMARY KEY,
  remesa INT NULL,
  id_isometrico INT NULL,
  id_union INT NULL,
  id_tipo_ensayo INT NULL,
  requerida CHAR(1) NULL,
  realizado TINYINT NULL,
  causa_no_repetir VARCHAR(200) NULL,
  id_cod_repeticion INT NULL,
  empleado_crear INT NULL,
  fecha_crear DATETIME NULL,
  empleado_modificar INT NULL,
  fecha_modificar DATETIME NULL,
  id_usuario_eliminacion INT NULL,
  fecha_eliminacion DATETIME NULL
) DEFAULT CHARSET=utf8mb4;
ALTER TABLE gstpr_calidad_datos_remesa
  ADD COLUMN IF NOT EXISTS remesa INT NULL,
  ADD COLUMN IF NOT EXISTS id_isometrico INT NULL,
  ADD COLUMN IF NOT EXISTS id_union INT NULL,
  ADD COLUMN IF NOT EXISTS id_tipo_ensayo INT NULL,
  ADD COLUMN IF NOT EXISTS requerida CHAR(1) NULL,
  ADD COLUMN IF NOT EXISTS realizado TINYINT NULL,
  ADD COLUMN IF NOT EXISTS causa_no_repetir VARCHAR(200) NULL,
  ADD COLUMN IF NOT EXISTS id_cod_repeticion INT NULL,
  ADD COLUMN IF NOT EXISTS empleado_crear INT NULL,
  ADD COLUMN IF NOT EXISTS fecha_crear DATETIME NULL,
  ADD COLUMN IF NOT EXISTS empleado_modificar INT NULL,
  ADD COLUMN IF NOT EXISTS fecha_modificar DATETIME NULL,
  ADD COLUMN IF NOT EXISTS id_usuario_eliminacion INT NULL,
  ADD COLUMN IF NOT EXISTS fecha_eliminacion DATETIME NULL;
CREATE TABLE IF NOT EXISTS gstpr_iso_informe (
  id_informe INT NOT NULL AUTO_INCREMENT PRIMARY KEY,
  informe VARCHAR(150) NULL,
  id_remesa INT NULL,
  id_laboratorio INT NULL,
  fecha DATE NULL,
  asunto INT NULL,
  obra_generica INT NULL,
  empleado_crear INT NULL,
  fecha_crear DATETIME NULL
) DEFAULT CHARSET=utf8mb4;
ALTER TABLE gstpr_iso_informe
  ADD COLUMN IF NOT EXISTS informe VARCHAR(150) NULL,
  ADD COLUMN IF NOT EXISTS id_remesa INT NULL,
  ADD COLUMN IF NOT EXISTS id_laboratorio INT NULL,
  ADD COLUMN IF NOT EXISTS fecha DATE NULL,
  ADD COLUMN IF NOT EXISTS asunto INT NULL,
  ADD COLUMN IF NOT EXISTS obra_generica INT NULL,
  ADD COLUMN IF NOT EXISTS empleado_crear INT NULL,
  ADD COLUMN IF NOT EXISTS fecha_crear DATETIME NULL;
CREATE TABLE IF NOT EXISTS gstpr_calidad_resultados_ensayos (
  id_resultado_ensayo INT NOT NULL AUTO_INCREMENT PRIMARY KEY,
  id_ensayo INT NULL,
  id_informe INT NULL,
  id_union INT NULL,
  Resultado INT NULL,
  liberado TINYINT NULL,
  id_linea_remesa INT NULL,
  placas INT NULL,
  id_revision_realizacion INT NULL,
  Sector VARCHAR(50) NULL,
  inicio VARCHAR(50) NULL,
  fin VARCHAR(50) NULL,
  id_usuario_modif INT NULL,
  fecha_modificacion DATETIME NULL,
  empleado_crear INT NULL,
  fecha_crear DATETIME NULL,
  empleado_eliminar INT NULL,
  fecha_eliminar DATETIME NULL
) DEFAULT CHARSET=utf8mb4;
ALTER TABLE gstpr_calidad_resultados_ensayos
  ADD COLUMN IF NOT EXISTS id_ensayo INT NULL,
  ADD COLUMN IF NOT EXISTS id_informe INT NULL,
  ADD COLUMN IF NOT EXISTS id_union INT NULL,
  ADD COLUMN IF NOT EXISTS Resultado INT NULL,
  ADD COLUMN IF NOT EXISTS liberado TINYINT NULL,
  ADD COLUMN IF NOT EXISTS id_linea_remesa INT NULL,
  ADD COLUMN IF NOT EXISTS placas INT NULL,
  ADD COLUMN IF NOT EXISTS id_revision_realizacion INT NULL,
  ADD COLUMN IF NOT EXISTS Sector VARCHAR(50) NULL,
  ADD COLUMN IF NOT EXISTS inicio VARCHAR(50) NULL,
  ADD COLUMN IF NOT EXISTS fin VARCHAR(50) NULL,
  ADD COLUMN IF NOT EXISTS id_usuario_modif INT NULL,
  ADD COLUMN IF NOT EXISTS fecha_modificacion DATETIME NULL,
  ADD COLUMN IF NOT EXISTS empleado_crear INT NULL,
  ADD COLUMN IF NOT EXISTS fecha_crear DATETIME NULL,
  ADD COLUMN IF NOT EXISTS empleado_eliminar INT NULL,
  ADD COLUMN IF NOT EXISTS fecha_eliminar DATETIME NULL;
CREATE TABLE IF NOT EXISTS gstpr_iso_repeticion_ensayos (
  id_repeticion_ensayo INT NOT NULL AUTO_INCREMENT PRIMARY KEY,
  fecha DATETIME NULL,
  id_union INT NULL,
  id_informe INT NULL,
  cod_repeticion INT NULL,
  cod_repeticion_siguiente INT NULL
) DEFAULT CHARSET=utf8mb4;
ALTER TABLE gstpr_iso_repeticion_ensayos
  ADD COLUMN IF NOT EXISTS fecha DATETIME NULL,
  ADD COLUMN IF NOT EXISTS id_union INT NULL,
  ADD COLUMN IF NOT EXISTS id_informe INT NULL,
  ADD COLUMN IF NOT EXISTS cod_repeticion INT NULL,
  ADD COLUMN IF NOT EXISTS cod_repeticion_siguiente INT NULL;
CREATE TABLE IF NOT EXISTS gstpr_calidad_wps (
  id_wps INT NOT NULL AUTO_INCREMENT PRIMARY KEY,
  procedimiento VARCHAR(150) NULL,
  n_P_y_grupo INT NULL,
  n_P_y_grupo_2 INT NULL,
  varilla VARCHAR(5) NULL,
  electrodo VARCHAR(5) NULL,
  tipounion INT NULL,
  disenounion INT NULL,
  espesor1 DECIMAL(10,2) NULL,
  espesor2 DECIMAL(10,2) NULL,
  e_todos TINYINT NULL,
  fecha_eliminar DATETIME NULL
) DEFAULT CHARSET=utf8mb4;
ALTER TABLE gstpr_calidad_wps
  ADD COLUMN IF NOT EXISTS procedimiento VARCHAR(150) NULL,
  ADD COLUMN IF NOT EXISTS n_P_y_grupo INT NULL,
  ADD COLUMN IF NOT EXISTS n_P_y_grupo_2 INT NULL,
  ADD COLUMN IF NOT EXISTS varilla VARCHAR(5) NULL,
  ADD COLUMN IF NOT EXISTS electrodo VARCHAR(5) NULL,
  ADD COLUMN IF NOT EXISTS tipounion INT NULL,
  ADD COLUMN IF NOT EXISTS disenounion INT NULL,
  ADD COLUMN IF NOT EXISTS espesor1 DECIMAL(10,2) NULL,
  ADD COLUMN IF NOT EXISTS espesor2 DECIMAL(10,2) NULL,
  ADD COLUMN IF NOT EXISTS e_todos TINYINT NULL,
  ADD COLUMN IF NOT EXISTS fecha_eliminar DATETIME NULL;
CREATE TABLE IF NOT EXISTS gstpr_calidad_homol_probetas (
  id_probetas INT NOT NULL AUTO_INCREMENT PRIMARY KEY,
  material VARCHAR(100) NULL,
  probeta_material VARCHAR(100) NULL
) DEFAULT CHARSET=utf8mb4;
ALTER TABLE gstpr_calidad_homol_probetas
  ADD COLUMN IF NOT EXISTS material VARCHAR(100) NULL,
  ADD COLUMN IF NOT EXISTS probeta_material VARCHAR(100) NULL;
CREATE TABLE IF NOT EXISTS gstpr_calidad_homol_tipounion (
  id_tipo_union_homologacion INT NOT NULL AUTO_INCREMENT PRIMARY KEY,
  nombre_tipo_union VARCHAR(100) NULL
) DEFAULT CHARSET=utf8mb4;
ALTER TABLE gstpr_calidad_homol_tipounion
  ADD COLUMN IF NOT EXISTS nombre_tipo_union VARCHAR(100) NULL;
CREATE TABLE IF NOT EXISTS `gstpr_calidad_homol_diseño` (
  id_diseno_homologacion INT NOT NULL AUTO_INCREMENT PRIMARY KEY,
  diseno VARCHAR(100) NULL
) DEFAULT CHARSET=utf8mb4;
ALTER TABLE `gstpr_calidad_homol_diseño`
  ADD COLUMN IF NOT EXISTS diseno VARCHAR(100) NULL;
-- The values the WPS parameter buttons of HomologacionSoldador cycle through (ids 1..max).
INSERT IGNORE INTO gstpr_calidad_homol_probetas (id_probetas, material, probeta_material) VALUES
  (1, 'Acero al carbono', 'P-1'), (2, 'Acero de baja aleación', 'P-4'), (3, 'Acero inoxidable', 'P-8');
INSERT IGNORE INTO gstpr_calidad_homol_tipounion (id_tipo_union_homologacion, nombre_tipo_union) VALUES (1, 'A tope'), (2, 'En ángulo');
INSERT IGNORE INTO `gstpr_calidad_homol_diseño` (id_diseno_homologacion, diseno) VALUES (1, 'Sin respaldo'), (2, 'Con respaldo');
CREATE TABLE IF NOT EXISTS gstpr_calidad_homol_pqr (
  id_pqr INT NOT NULL AUTO_INCREMENT PRIMARY KEY,
  pqr VARCHAR(150) NULL,
  fecha_eliminar DATETIME NULL
) DEFAULT CHARSET=utf8mb4;
ALTER TABLE gstpr_calidad_homol_pqr
  ADD COLUMN IF NOT EXISTS pqr VARCHAR(150) NULL,
  ADD COLUMN IF NOT EXISTS fecha_eliminar DATETIME NULL;
CREATE TABLE IF NOT EXISTS gstpr_calidad_homol_procesos (
  id_proceso_homologacion INT NOT NULL AUTO_INCREMENT PRIMARY KEY,
  nombre_proceso VARCHAR(200) NULL,
  fecha_solicitud DATETIME NULL,
  fecha_realizacion DATE NULL,
  laboratorio INT NULL,
  id_wps INT NULL,
  id_pqr INT NULL,
  delegacion INT NULL,
  id_periodo_revision INT NULL,
  empleado_crear INT NULL,
  fecha_crear DATETIME NULL,
  fecha_eliminar DATETIME NULL
) DEFAULT CHARSET=utf8mb4;
ALTER TABLE gstpr_calidad_homol_procesos
  ADD COLUMN IF NOT EXISTS nombre_proceso VARCHAR(200) NULL,
  ADD COLUMN IF NOT EXISTS fecha_solicitud DATETIME NULL,
  ADD COLUMN IF NOT EXISTS fecha_realizacion DATE NULL,
  ADD COLUMN IF NOT EXISTS laboratorio INT NULL,
  ADD COLUMN IF NOT EXISTS id_wps INT NULL,
  ADD COLUMN IF NOT EXISTS id_pqr INT NULL,
  ADD COLUMN IF NOT EXISTS delegacion INT NULL,
  ADD COLUMN IF NOT EXISTS id_periodo_revision INT NULL,
  ADD COLUMN IF NOT EXISTS empleado_crear INT NULL,
  ADD COLUMN IF NOT EXISTS fecha_crear DATETIME NULL,
  ADD COLUMN IF NOT EXISTS fecha_eliminar DATETIME NULL;
CREATE TABLE IF NOT EXISTS gstpr_calidad_homol_homologacionesSoldadores (
  id_homologacion INT NOT NULL AUTO_INCREMENT PRIMARY KEY,
  cod_empleado INT NULL,
  id_wps INT NULL,
  id_proceso_homologacion INT NULL,
  observaciones TEXT NULL,
  nombre VARCHAR(100) NULL,
  fecha_renovacion DATE NULL,
  participa_en_proceso TINYINT NULL,
  resultado TINYINT NULL,
  renovacion_interna TINYINT NULL,
  empleado_crear INT NULL,
  fecha_crear DATETIME NULL,
  empleado_eliminar INT NULL,
  fecha_eliminar DATETIME NULL
) DEFAULT CHARSET=utf8mb4;
ALTER TABLE gstpr_calidad_homol_homologacionesSoldadores
  ADD COLUMN IF NOT EXISTS cod_empleado INT NULL,
  ADD COLUMN IF NOT EXISTS id_wps INT NULL,
  ADD COLUMN IF NOT EXISTS id_proceso_homologacion INT NULL,
  ADD COLUMN IF NOT EXISTS observaciones TEXT NULL,
  ADD COLUMN IF NOT EXISTS nombre VARCHAR(100) NULL,
  ADD COLUMN IF NOT EXISTS fecha_renovacion DATE NULL,
  ADD COLUMN IF NOT EXISTS participa_en_proceso TINYINT NULL,
  ADD COLUMN IF NOT EXISTS resultado TINYINT NULL,
  ADD COLUMN IF NOT EXISTS renovacion_interna TINYINT NULL,
  ADD COLUMN IF NOT EXISTS empleado_crear INT NULL,
  ADD COLUMN IF NOT EXISTS fecha_crear DATETIME NULL,
  ADD COLUMN IF NOT EXISTS empleado_eliminar INT NULL,
  ADD COLUMN IF NOT EXISTS fecha_eliminar DATETIME NULL;
CREATE TABLE IF NOT EXISTS delegaciones (
  id_delegacion INT NOT NULL AUTO_INCREMENT PRIMARY KEY,
  delegacion VARCHAR(150) NULL,
  id_empresa INT NULL
) DEFAULT CHARSET=utf8mb4;
ALTER TABLE delegaciones
  ADD COLUMN IF NOT EXISTS delegacion VARCHAR(150) NULL,
  ADD COLUMN IF NOT EXISTS id_empresa INT NULL;
CREATE TABLE IF NOT EXISTS periodos_revision (
  id_periodo_revision INT NOT NULL AUTO_INCREMENT PRIMARY KEY,
  dias INT NULL
) DEFAULT CHARSET=utf8mb4;
ALTER TABLE periodos_revision
  ADD COLUMN IF NOT EXISTS dias INT NULL;
CREATE TABLE IF NOT EXISTS gstpr_calidad_documentacion (
  id_tabla_documentacion INT NOT NULL AUTO_INCREMENT PRIMARY KEY,
  tabla VARCHAR(100) NULL,
  campo_id VARCHAR(100) NULL,
  campo_nombre VARCHAR(100) NULL,
  id_tipo_fichero INT NULL,
  id_periodo_revision INT NULL
) DEFAULT CHARSET=utf8mb4;
ALTER TABLE gstpr_calidad_documentacion
  ADD COLUMN IF NOT EXISTS tabla VARCHAR(100) NULL,
  ADD COLUMN IF NOT EXISTS campo_id VARCHAR(100) NULL,
  ADD COLUMN IF NOT EXISTS campo_nombre VARCHAR(100) NULL,
  ADD COLUMN IF NOT EXISTS id_tipo_fichero INT NULL,
  ADD COLUMN IF NOT EXISTS id_periodo_revision INT NULL;
CREATE TABLE IF NOT EXISTS gstpr_gestor_documental (
  id_gestor_documentacion INT NOT NULL AUTO_INCREMENT PRIMARY KEY,
  tabla VARCHAR(100) NULL,
  id_tabla INT NULL,
  id_elemento_general INT NULL,
  id_upload INT NULL,
  hash_doc CHAR(32) NULL,
  empleado_crear INT NULL,
  fecha_crear DATETIME NULL,
  fecha_historico DATETIME NULL,
  fecha_eliminar DATETIME NULL,
  empleado_eliminar INT NULL
) DEFAULT CHARSET=utf8mb4;
ALTER TABLE gstpr_gestor_documental
  ADD COLUMN IF NOT EXISTS tabla VARCHAR(100) NULL,
  ADD COLUMN IF NOT EXISTS id_tabla INT NULL,
  ADD COLUMN IF NOT EXISTS id_elemento_general INT NULL,
  ADD COLUMN IF NOT EXISTS id_upload INT NULL,
  ADD COLUMN IF NOT EXISTS hash_doc CHAR(32) NULL,
  ADD COLUMN IF NOT EXISTS empleado_crear INT NULL,
  ADD COLUMN IF NOT EXISTS fecha_crear DATETIME NULL,
  ADD COLUMN IF NOT EXISTS fecha_historico DATETIME NULL,
  ADD COLUMN IF NOT EXISTS fecha_eliminar DATETIME NULL,
  ADD COLUMN IF NOT EXISTS empleado_eliminar INT NULL;
CREATE TABLE IF NOT EXISTS uploads (
  id INT NOT NULL AUTO_INCREMENT PRIMARY KEY,
  nombre_fichero VARCHAR(255) NULL,
  extension VARCHAR(20) NULL,
  id_estado INT NULL,
  id_empleado_upload INT NULL,
  id_tipo_fichero INT NULL,
  fh_upload DATETIME NULL,
  tam_bytes VARCHAR(30) NULL,
  hash CHAR(32) NULL
) DEFAULT CHARSET=utf8mb4;
ALTER TABLE uploads
  ADD COLUMN IF NOT EXISTS nombre_fichero VARCHAR(255) NULL,
  ADD COLUMN IF NOT EXISTS extension VARCHAR(20) NULL,
  ADD COLUMN IF NOT EXISTS id_estado INT NULL,
  ADD COLUMN IF NOT EXISTS id_empleado_upload INT NULL,
  ADD COLUMN IF NOT EXISTS id_tipo_fichero INT NULL,
  ADD COLUMN IF NOT EXISTS fh_upload DATETIME NULL,
  ADD COLUMN IF NOT EXISTS tam_bytes VARCHAR(30) NULL,
  ADD COLUMN IF NOT EXISTS hash CHAR(32) NULL;
ALTER TABLE empleados
  ADD COLUMN IF NOT EXISTS nombre VARCHAR(100) NULL,
  ADD COLUMN IF NOT EXISTS apellidos VARCHAR(150) NULL,
  ADD COLUMN IF NOT EXISTS nombre_completo VARCHAR(250) NULL,
  ADD COLUMN IF NOT EXISTS dni VARCHAR(20) NULL,
  ADD COLUMN IF NOT EXISTS cod_soldador VARCHAR(20) NULL,
  ADD COLUMN IF NOT EXISTS cod_soldador_BP VARCHAR(20) NULL,
  ADD COLUMN IF NOT EXISTS cod_soldador_Portugal VARCHAR(20) NULL;
ALTER TABLE asuntos ADD COLUMN IF NOT EXISTS asunto VARCHAR(200) NULL;
-- Test types: the END grid has one column per fixed id 1-18 (ConsultasNorlalorWeldingBook.UnionesEnsayosYEstados.vb consulta_dgv_end).
INSERT IGNORE INTO gstpr_calidad_tipos_ensayos (id_ensayo, nombre_ensayo, mostrar_siempre, orden) VALUES
  (1, 'RxATT', 1, 1),
  (2, 'L.P. Final', 1, 2),
  (3, 'US', 1, 3),
  (4, 'P.M.', 1, 4),
  (5, 'Trat. Term.', 0, 5),
  (6, 'Durezas', 0, 6),
  (7, 'I.P.M.', 0, 7),
  (8, 'Ferrita', 0, 8),
  (9, 'Ens. de Fugas', 0, 9),
  (10, 'Prueba Hidraulica', 0, 10),
  (11, 'Par de apriete', 0, 11),
  (12, 'Prueba Neumatica', 0, 12),
  (13, 'Espesores', 0, 13),
  (14, 'Rech.', 0, 14),
  (15, 'RxDTT', 0, 15),
  (16, 'Visual', 1, 16),
  (17, 'L.P. Bisel', 0, 17),
  (18, 'L.P. Raiz', 0, 18);
-- Document kinds, looked up by the fixed id in the buttons' names (btndoc_<id>, btnup_<id>_..., ...).
INSERT IGNORE INTO gstpr_calidad_documentacion (id_tabla_documentacion, tabla, campo_id, campo_nombre, id_tipo_fichero, id_periodo_revision) VALUES
  (1, 'gstpr_iso_isometricos', 'id_isometrico', 'cod_isometrico', 1, NULL),
  (2, 'gstpr_iso_informe', 'id_informe', 'informe', 2, NULL),
  (3, 'gstpr_calidad_wps', 'id_wps', 'procedimiento', 3, NULL),
  (4, 'gstpr_calidad_homol_homologacionesSoldadores', 'id_homologacion', 'nombre', 4, 4),
  (5, 'gstpr_calidad_homol_pqr', 'id_pqr', 'pqr', 5, NULL),
  (6, 'gstpr_calidad_homol_pqr', 'id_pqr', 'pqr', 6, NULL),
  (7, 'gstpr_calidad_coladas', 'id_colada', 'colada', 7, NULL);
-- Qualification processes are created with id_periodo_revision 4 (ConsultasHomologacionSoldador.InsertProcesoHomologacion).
INSERT IGNORE INTO periodos_revision (id_periodo_revision, dias) VALUES (4, 182);

-- ==== produccion ====
-- Form_Produccion, Tipo_mo_solvirel, Subcontratas_Mantenimiento, FormParteDiario / Parte_Diario, Cybenor.
-- Tables another area may also create get every column they need here through ADD COLUMN IF NOT EXISTS.
CREATE TABLE IF NOT EXISTS asuntos (
  id_asunto INT NOT NULL AUTO_INCREMENT PRIMARY KEY
) DEFAULT CHARSET=utf8mb4;
ALTER TABLE asuntos
  ADD COLUMN IF NOT EXISTS id_asunto INT NULL,
  ADD COLUMN IF NOT EXISTS id_delegacion_libro_asuntos INT NULL,
  ADD COLUMN IF NOT EXISTS mtto_cybenor INT NULL,
  ADD COLUMN IF NOT EXISTS asunto VARCHAR(255) NULL,
  ADD COLUMN IF NOT EXISTS estado_asunto_libro VARCHAR(255) NULL;
CREATE TABLE IF NOT EXISTS subasuntos (
  id_subasunto INT NOT NULL AUTO_INCREMENT PRIMARY KEY
) DEFAULT CHARSET=utf8mb4;
ALTER TABLE subasuntos
  ADD COLUMN IF NOT EXISTS id_subasunto INT NULL,
  ADD COLUMN IF NOT EXISTS id_asunto INT NULL,
  ADD COLUMN IF NOT EXISTS subasunto VARCHAR(255) NULL,
  ADD COLUMN IF NOT EXISTS nombre_subasunto VARCHAR(255) NULL;
CREATE TABLE IF NOT EXISTS empleados (
  cod_empleado INT NOT NULL AUTO_INCREMENT PRIMARY KEY
) DEFAULT CHARSET=utf8mb4;
ALTER TABLE empleados
  ADD COLUMN IF NOT EXISTS cod_empleado INT NULL,
  ADD COLUMN IF NOT EXISTS cod_RRHH INT NULL,
  ADD COLUMN IF NOT EXISTS id_email INT NULL,
  ADD COLUMN IF NOT EXISTS apellidos VARCHAR(255) NULL,
  ADD COLUMN IF NOT EXISTS nombre VARCHAR(255) NULL,
  ADD COLUMN IF NOT EXISTS nombre_completo VARCHAR(255) NULL;
CREATE TABLE IF NOT EXISTS historico_contratos (
  id_historico_contrato INT NOT NULL AUTO_INCREMENT PRIMARY KEY
) DEFAULT CHARSET=utf8mb4;
ALTER TABLE historico_contratos
  ADD COLUMN IF NOT EXISTS id_historico_contrato INT NULL,
  ADD COLUMN IF NOT EXISTS cod_empleado INT NULL,
  ADD COLUMN IF NOT EXISTS id_centro_cotizacion INT NULL,
  ADD COLUMN IF NOT EXISTS id_contrato INT NULL,
  ADD COLUMN IF NOT EXISTS f_alta DATE NULL,
  ADD COLUMN IF NOT EXISTS f_baja DATE NULL,
  ADD COLUMN IF NOT EXISTS h VARCHAR(255) NULL,
  ADD COLUMN IF NOT EXISTS d_i VARCHAR(255) NULL;
CREATE TABLE IF NOT EXISTS clientes (
  id_cliente INT NOT NULL AUTO_INCREMENT PRIMARY KEY
) DEFAULT CHARSET=utf8mb4;
ALTER TABLE clientes
  ADD COLUMN IF NOT EXISTS id_cliente INT NULL,
  ADD COLUMN IF NOT EXISTS cliente VARCHAR(255) NULL;
CREATE TABLE IF NOT EXISTS gstpr_prod_not (
  id_not INT NOT NULL AUTO_INCREMENT PRIMARY KEY
) DEFAULT CHARSET=utf8mb4;
ALTER TABLE gstpr_prod_not
  ADD COLUMN IF NOT EXISTS id_not INT NULL,
  ADD COLUMN IF NOT EXISTS id_asunto INT NULL,
  ADD COLUMN IF NOT EXISTS id_subasunto INT NULL,
  ADD COLUMN IF NOT EXISTS id_tipo_not INT NULL,
  ADD COLUMN IF NOT EXISTS tipo_actividad INT NULL,
  ADD COLUMN IF NOT EXISTS id_supervisor INT NULL,
  ADD COLUMN IF NOT EXISTS horas_previstas INT NULL,
  ADD COLUMN IF NOT EXISTS orden INT NULL,
  ADD COLUMN IF NOT EXISTS clasificacion_solvirel INT NULL,
  ADD COLUMN IF NOT EXISTS id_proyecto INT NULL,
  ADD COLUMN IF NOT EXISTS gr_planificacion_dorranix INT NULL,
  ADD COLUMN IF NOT EXISTS instalacion_sistema_dorranix INT NULL,
  ADD COLUMN IF NOT EXISTS Puesto_trabajo_responsable_dorranix INT NULL,
  ADD COLUMN IF NOT EXISTS id_empleado_creacion INT NULL,
  ADD COLUMN IF NOT EXISTS n_ot VARCHAR(255) NULL,
  ADD COLUMN IF NOT EXISTS not_nueva VARCHAR(255) NULL,
  ADD COLUMN IF NOT EXISTS estado_norravex VARCHAR(255) NULL,
  ADD COLUMN IF NOT EXISTS estado_ot VARCHAR(255) NULL,
  ADD COLUMN IF NOT EXISTS certificacion VARCHAR(255) NULL,
  ADD COLUMN IF NOT EXISTS acta VARCHAR(255) NULL,
  ADD COLUMN IF NOT EXISTS contrato VARCHAR(255) NULL,
  ADD COLUMN IF NOT EXISTS vario VARCHAR(255) NULL,
  ADD COLUMN IF NOT EXISTS Servicio_dorranix VARCHAR(255) NULL,
  ADD COLUMN IF NOT EXISTS fecha DATE NULL,
  ADD COLUMN IF NOT EXISTS fecha_fin DATE NULL,
  ADD COLUMN IF NOT EXISTS fecha_finalizacion DATE NULL,
  ADD COLUMN IF NOT EXISTS descripcion TEXT NULL,
  ADD COLUMN IF NOT EXISTS descripcion_trabajos TEXT NULL,
  ADD COLUMN IF NOT EXISTS tag TEXT NULL,
  ADD COLUMN IF NOT EXISTS observaciones TEXT NULL,
  ADD COLUMN IF NOT EXISTS hcl DECIMAL(12,2) NULL,
  ADD COLUMN IF NOT EXISTS importe_previsto DECIMAL(12,2) NULL,
  ADD COLUMN IF NOT EXISTS fecha_creacion DATETIME NULL,
  ADD COLUMN IF NOT EXISTS fecha_eliminacion DATETIME NULL;
CREATE TABLE IF NOT EXISTS gstpr_prod_produccion (
  id_produccion INT NOT NULL AUTO_INCREMENT PRIMARY KEY
) DEFAULT CHARSET=utf8mb4;
ALTER TABLE gstpr_prod_produccion
  ADD COLUMN IF NOT EXISTS id_produccion INT NULL,
  ADD COLUMN IF NOT EXISTS id_permiso INT NULL,
  ADD COLUMN IF NOT EXISTS id_not INT NULL,
  ADD COLUMN IF NOT EXISTS id_asunto INT NULL,
  ADD COLUMN IF NOT EXISTS id_subasunto INT NULL,
  ADD COLUMN IF NOT EXISTS id_empleado INT NULL,
  ADD COLUMN IF NOT EXISTS id_tipohora INT NULL,
  ADD COLUMN IF NOT EXISTS id_codigo_improductivo INT NULL,
  ADD COLUMN IF NOT EXISTS id_jefeequipo INT NULL,
  ADD COLUMN IF NOT EXISTS id_tipo_hora_cliente INT NULL,
  ADD COLUMN IF NOT EXISTS tnp INT NULL,
  ADD COLUMN IF NOT EXISTS num_linea INT NULL,
  ADD COLUMN IF NOT EXISTS subtipo_improd INT NULL,
  ADD COLUMN IF NOT EXISTS empleado_creacion INT NULL,
  ADD COLUMN IF NOT EXISTS empleado_modifica INT NULL,
  ADD COLUMN IF NOT EXISTS empleado_elimina INT NULL,
  ADD COLUMN IF NOT EXISTS taller TINYINT NULL,
  ADD COLUMN IF NOT EXISTS nocturno TINYINT NULL,
  ADD COLUMN IF NOT EXISTS administracion TINYINT NULL,
  ADD COLUMN IF NOT EXISTS trat_termico TINYINT NULL,
  ADD COLUMN IF NOT EXISTS festiva TINYINT NULL,
  ADD COLUMN IF NOT EXISTS cert_administracion TINYINT NULL,
  ADD COLUMN IF NOT EXISTS fecha DATE NULL,
  ADD COLUMN IF NOT EXISTS hr DECIMAL(12,2) NULL,
  ADD COLUMN IF NOT EXISTS hcl DECIMAL(12,2) NULL,
  ADD COLUMN IF NOT EXISTS grabar_cliente CHAR(1) NULL,
  ADD COLUMN IF NOT EXISTS observaciones_administracion TEXT NULL,
  ADD COLUMN IF NOT EXISTS observaciones_improductivos TEXT NULL,
  ADD COLUMN IF NOT EXISTS fecha_creacion DATETIME NULL,
  ADD COLUMN IF NOT EXISTS fecha_modifica DATETIME NULL,
  ADD COLUMN IF NOT EXISTS fecha_elimina DATETIME NULL;
CREATE TABLE IF NOT EXISTS gstpr_prod_preciario (
  id_preciario INT NOT NULL AUTO_INCREMENT PRIMARY KEY
) DEFAULT CHARSET=utf8mb4;
ALTER TABLE gstpr_prod_preciario
  ADD COLUMN IF NOT EXISTS id_preciario INT NULL,
  ADD COLUMN IF NOT EXISTS id_asunto INT NULL,
  ADD COLUMN IF NOT EXISTS sumar_horas_certif INT NULL,
  ADD COLUMN IF NOT EXISTS linea VARCHAR(255) NULL,
  ADD COLUMN IF NOT EXISTS unidad VARCHAR(255) NULL,
  ADD COLUMN IF NOT EXISTS descripcion TEXT NULL,
  ADD COLUMN IF NOT EXISTS precio_unitario DECIMAL(12,2) NULL,
  ADD COLUMN IF NOT EXISTS tiempo_estimado_dorranix DECIMAL(12,2) NULL,
  ADD COLUMN IF NOT EXISTS cuenta_equipos_dorranix DECIMAL(12,2) NULL,
  ADD COLUMN IF NOT EXISTS fecha_fin_preciario DATE NULL;
CREATE TABLE IF NOT EXISTS gstpr_prod_ejecutado (
  id_ejecutado INT NOT NULL AUTO_INCREMENT PRIMARY KEY
) DEFAULT CHARSET=utf8mb4;
ALTER TABLE gstpr_prod_ejecutado
  ADD COLUMN IF NOT EXISTS id_ejecutado INT NULL,
  ADD COLUMN IF NOT EXISTS asunto INT NULL,
  ADD COLUMN IF NOT EXISTS linea INT NULL,
  ADD COLUMN IF NOT EXISTS id_not INT NULL,
  ADD COLUMN IF NOT EXISTS administracion INT NULL,
  ADD COLUMN IF NOT EXISTS empleado_modificacion INT NULL,
  ADD COLUMN IF NOT EXISTS empleado_eliminacion INT NULL,
  ADD COLUMN IF NOT EXISTS cantidad DECIMAL(12,2) NULL,
  ADD COLUMN IF NOT EXISTS fecha DATE NULL,
  ADD COLUMN IF NOT EXISTS observaciones TEXT NULL,
  ADD COLUMN IF NOT EXISTS fecha_modificacion DATETIME NULL,
  ADD COLUMN IF NOT EXISTS fecha_eliminacion DATETIME NULL;
CREATE TABLE IF NOT EXISTS gstpr_prod_previsto_a_fin (
  id_previsto_a_fin INT NOT NULL AUTO_INCREMENT PRIMARY KEY
) DEFAULT CHARSET=utf8mb4;
ALTER TABLE gstpr_prod_previsto_a_fin
  ADD COLUMN IF NOT EXISTS id_previsto_a_fin INT NULL,
  ADD COLUMN IF NOT EXISTS asunto INT NULL,
  ADD COLUMN IF NOT EXISTS linea INT NULL,
  ADD COLUMN IF NOT EXISTS id_not INT NULL,
  ADD COLUMN IF NOT EXISTS administracion INT NULL,
  ADD COLUMN IF NOT EXISTS empleado_modificacion INT NULL,
  ADD COLUMN IF NOT EXISTS empleado_eliminacion INT NULL,
  ADD COLUMN IF NOT EXISTS cantidad DECIMAL(12,2) NULL,
  ADD COLUMN IF NOT EXISTS fecha DATE NULL,
  ADD COLUMN IF NOT EXISTS observaciones TEXT NULL,
  ADD COLUMN IF NOT EXISTS fecha_modificacion DATETIME NULL,
  ADD COLUMN IF NOT EXISTS fecha_eliminacion DATETIME NULL;
CREATE TABLE IF NOT EXISTS gstpr_prod_certificado (
  id_certificado INT NOT NULL AUTO_INCREMENT PRIMARY KEY
) DEFAULT CHARSET=utf8mb4;
ALTER TABLE gstpr_prod_certificado
  ADD COLUMN IF NOT EXISTS id_certificado INT NULL,
  ADD COLUMN IF NOT EXISTS asunto INT NULL,
  ADD COLUMN IF NOT EXISTS linea INT NULL,
  ADD COLUMN IF NOT EXISTS id_not INT NULL,
  ADD COLUMN IF NOT EXISTS administracion INT NULL,
  ADD COLUMN IF NOT EXISTS empleado_modificacion INT NULL,
  ADD COLUMN IF NOT EXISTS empleado_eliminacion INT NULL,
  ADD COLUMN IF NOT EXISTS cantidad DECIMAL(12,2) NULL,
  ADD COLUMN IF NOT EXISTS fecha DATE NULL,
  ADD COLUMN IF NOT EXISTS observaciones TEXT NULL,
  ADD COLUMN IF NOT EXISTS fecha_modificacion DATETIME NULL,
  ADD COLUMN IF NOT EXISTS fecha_eliminacion DATETIME NULL;
CREATE TABLE IF NOT EXISTS gstpr_prod_reten (
  id_reten INT NOT NULL AUTO_INCREMENT PRIMARY KEY
) DEFAULT CHARSET=utf8mb4;
ALTER TABLE gstpr_prod_reten
  ADD COLUMN IF NOT EXISTS id_reten INT NULL,
  ADD COLUMN IF NOT EXISTS id_not INT NULL,
  ADD COLUMN IF NOT EXISTS cuenta_empleados INT NULL,
  ADD COLUMN IF NOT EXISTS id_tipohora INT NULL,
  ADD COLUMN IF NOT EXISTS id_produccion INT NULL,
  ADD COLUMN IF NOT EXISTS empleado_modifica INT NULL,
  ADD COLUMN IF NOT EXISTS empleado_eliminacion INT NULL,
  ADD COLUMN IF NOT EXISTS fecha_reten DATE NULL,
  ADD COLUMN IF NOT EXISTS hr DECIMAL(12,2) NULL,
  ADD COLUMN IF NOT EXISTS hcl DECIMAL(12,2) NULL,
  ADD COLUMN IF NOT EXISTS fecha_modifica DATETIME NULL,
  ADD COLUMN IF NOT EXISTS fecha_eliminacion DATETIME NULL;
CREATE TABLE IF NOT EXISTS gstpr_prod_hora_firma_permisos (
  id_hora_firma_permiso INT NOT NULL AUTO_INCREMENT PRIMARY KEY
) DEFAULT CHARSET=utf8mb4;
ALTER TABLE gstpr_prod_hora_firma_permisos
  ADD COLUMN IF NOT EXISTS id_hora_firma_permiso INT NULL,
  ADD COLUMN IF NOT EXISTS id_not INT NULL,
  ADD COLUMN IF NOT EXISTS id_asunto INT NULL,
  ADD COLUMN IF NOT EXISTS empleado_creacion INT NULL,
  ADD COLUMN IF NOT EXISTS empleado_modifica INT NULL,
  ADD COLUMN IF NOT EXISTS fecha DATE NULL,
  ADD COLUMN IF NOT EXISTS hora TIME NULL,
  ADD COLUMN IF NOT EXISTS no_registrar CHAR(1) NULL,
  ADD COLUMN IF NOT EXISTS f_creacion DATETIME NULL,
  ADD COLUMN IF NOT EXISTS f_modifica DATETIME NULL;
CREATE TABLE IF NOT EXISTS gstpr_prod_ultimo_responsable (
  id_ultimo_responsable INT NOT NULL AUTO_INCREMENT PRIMARY KEY
) DEFAULT CHARSET=utf8mb4;
ALTER TABLE gstpr_prod_ultimo_responsable
  ADD COLUMN IF NOT EXISTS id_ultimo_responsable INT NULL,
  ADD COLUMN IF NOT EXISTS cod_empleado INT NULL,
  ADD COLUMN IF NOT EXISTS cod_ultimo_responsable INT NULL,
  ADD COLUMN IF NOT EXISTS fecha DATE NULL;
CREATE TABLE IF NOT EXISTS gstpr_prod_empleadosmeisa (
  id_empleados_produccion INT NOT NULL AUTO_INCREMENT PRIMARY KEY
) DEFAULT CHARSET=utf8mb4;
ALTER TABLE gstpr_prod_empleadosmeisa
  ADD COLUMN IF NOT EXISTS id_empleados_produccion INT NULL,
  ADD COLUMN IF NOT EXISTS id_empleados INT NULL,
  ADD COLUMN IF NOT EXISTS id_empleado_no_solvirel INT NULL,
  ADD COLUMN IF NOT EXISTS obra_generica INT NULL,
  ADD COLUMN IF NOT EXISTS Categoria_zalreto INT NULL,
  ADD COLUMN IF NOT EXISTS tipo_mo_solvirel INT NULL,
  ADD COLUMN IF NOT EXISTS listado_zalreto INT NULL,
  ADD COLUMN IF NOT EXISTS indirecto TINYINT NULL,
  ADD COLUMN IF NOT EXISTS grabar_norravex CHAR(1) NULL,
  ADD COLUMN IF NOT EXISTS origen VARCHAR(255) NULL,
  ADD COLUMN IF NOT EXISTS entra_listado_zalreto DATE NULL,
  ADD COLUMN IF NOT EXISTS sale_listado_zalreto DATE NULL;
CREATE TABLE IF NOT EXISTS gstpr_prod_empleados_no_solvirel (
  id_empleado_no_solvirel INT NOT NULL AUTO_INCREMENT PRIMARY KEY
) DEFAULT CHARSET=utf8mb4;
ALTER TABLE gstpr_prod_empleados_no_solvirel
  ADD COLUMN IF NOT EXISTS id_empleado_no_solvirel INT NULL,
  ADD COLUMN IF NOT EXISTS apellidos VARCHAR(255) NULL,
  ADD COLUMN IF NOT EXISTS nombre VARCHAR(255) NULL,
  ADD COLUMN IF NOT EXISTS nombre_completo VARCHAR(255) NULL;
CREATE TABLE IF NOT EXISTS gstpr_prod_categorias_clientes (
  id_categoria_cliente INT NOT NULL AUTO_INCREMENT PRIMARY KEY
) DEFAULT CHARSET=utf8mb4;
ALTER TABLE gstpr_prod_categorias_clientes
  ADD COLUMN IF NOT EXISTS id_categoria_cliente INT NULL,
  ADD COLUMN IF NOT EXISTS id_cliente INT NULL,
  ADD COLUMN IF NOT EXISTS categoria_cliente VARCHAR(255) NULL,
  ADD COLUMN IF NOT EXISTS tipo_m_obra VARCHAR(255) NULL;
CREATE TABLE IF NOT EXISTS gstpr_prod_tipo_mano_obra_solvirel (
  id_tipo_mo_solvirel INT NOT NULL AUTO_INCREMENT PRIMARY KEY
) DEFAULT CHARSET=utf8mb4;
ALTER TABLE gstpr_prod_tipo_mano_obra_solvirel
  ADD COLUMN IF NOT EXISTS id_tipo_mo_solvirel INT NULL,
  ADD COLUMN IF NOT EXISTS tipo_mo_solvirel VARCHAR(255) NULL,
  ADD COLUMN IF NOT EXISTS mod_moi VARCHAR(255) NULL;
CREATE TABLE IF NOT EXISTS gstpr_prod_contrato_cliente (
  id_contrato_cliente INT NOT NULL AUTO_INCREMENT PRIMARY KEY
) DEFAULT CHARSET=utf8mb4;
ALTER TABLE gstpr_prod_contrato_cliente
  ADD COLUMN IF NOT EXISTS id_contrato_cliente INT NULL,
  ADD COLUMN IF NOT EXISTS id_asunto INT NULL,
  ADD COLUMN IF NOT EXISTS id_cliente INT NULL,
  ADD COLUMN IF NOT EXISTS obra_generica INT NULL,
  ADD COLUMN IF NOT EXISTS id_tipo_hora_cliente_por_defecto INT NULL,
  ADD COLUMN IF NOT EXISTS id_clasificacion_solvirel INT NULL,
  ADD COLUMN IF NOT EXISTS id_centro_cotizacion INT NULL,
  ADD COLUMN IF NOT EXISTS contrato VARCHAR(255) NULL,
  ADD COLUMN IF NOT EXISTS cod_contratista VARCHAR(255) NULL,
  ADD COLUMN IF NOT EXISTS id_contrato INT NULL;
CREATE TABLE IF NOT EXISTS gstpr_prod_tipo_hora (
  id_tipo_hora INT NOT NULL AUTO_INCREMENT PRIMARY KEY
) DEFAULT CHARSET=utf8mb4;
ALTER TABLE gstpr_prod_tipo_hora
  ADD COLUMN IF NOT EXISTS id_tipo_hora INT NULL,
  ADD COLUMN IF NOT EXISTS tipo_hora VARCHAR(255) NULL;
CREATE TABLE IF NOT EXISTS tipos_horas (
  id_tipo_hora INT NOT NULL AUTO_INCREMENT PRIMARY KEY
) DEFAULT CHARSET=utf8mb4;
ALTER TABLE tipos_horas
  ADD COLUMN IF NOT EXISTS id_tipo_hora INT NULL,
  ADD COLUMN IF NOT EXISTS descripcion VARCHAR(255) NULL;
CREATE TABLE IF NOT EXISTS gstpr_prod_tipo_hora_cliente (
  id_tipo_hora_cliente INT NOT NULL AUTO_INCREMENT PRIMARY KEY
) DEFAULT CHARSET=utf8mb4;
ALTER TABLE gstpr_prod_tipo_hora_cliente
  ADD COLUMN IF NOT EXISTS id_tipo_hora_cliente INT NULL,
  ADD COLUMN IF NOT EXISTS id_cliente INT NULL,
  ADD COLUMN IF NOT EXISTS tipo_hora_cliente VARCHAR(255) NULL;
CREATE TABLE IF NOT EXISTS gstpr_prod_codigo_improductivo (
  id_cod_improductivo INT NOT NULL AUTO_INCREMENT PRIMARY KEY
) DEFAULT CHARSET=utf8mb4;
ALTER TABLE gstpr_prod_codigo_improductivo
  ADD COLUMN IF NOT EXISTS id_cod_improductivo INT NULL,
  ADD COLUMN IF NOT EXISTS id_cliente INT NULL,
  ADD COLUMN IF NOT EXISTS definicion VARCHAR(255) NULL,
  ADD COLUMN IF NOT EXISTS codigo_improd VARCHAR(255) NULL;
CREATE TABLE IF NOT EXISTS gstpr_prod_supervisores (
  id_supervisor INT NOT NULL AUTO_INCREMENT PRIMARY KEY
) DEFAULT CHARSET=utf8mb4;
ALTER TABLE gstpr_prod_supervisores
  ADD COLUMN IF NOT EXISTS id_supervisor INT NULL,
  ADD COLUMN IF NOT EXISTS id_cliente INT NULL,
  ADD COLUMN IF NOT EXISTS cod_supervisor VARCHAR(255) NULL,
  ADD COLUMN IF NOT EXISTS ejecutante VARCHAR(255) NULL,
  ADD COLUMN IF NOT EXISTS supervisor VARCHAR(255) NULL;
CREATE TABLE IF NOT EXISTS gstpr_prod_calendario (
  id_calendario INT NOT NULL AUTO_INCREMENT PRIMARY KEY
) DEFAULT CHARSET=utf8mb4;
ALTER TABLE gstpr_prod_calendario
  ADD COLUMN IF NOT EXISTS id_calendario INT NULL,
  ADD COLUMN IF NOT EXISTS id_asunto INT NULL,
  ADD COLUMN IF NOT EXISTS festivo INT NULL,
  ADD COLUMN IF NOT EXISTS fecha DATE NULL;
CREATE TABLE IF NOT EXISTS gstpr_prod_descripciones_tipo (
  id_concepto_predefinido INT NOT NULL AUTO_INCREMENT PRIMARY KEY
) DEFAULT CHARSET=utf8mb4;
ALTER TABLE gstpr_prod_descripciones_tipo
  ADD COLUMN IF NOT EXISTS id_concepto_predefinido INT NULL,
  ADD COLUMN IF NOT EXISTS asunto INT NULL,
  ADD COLUMN IF NOT EXISTS empleado_crear INT NULL,
  ADD COLUMN IF NOT EXISTS empleado_modificar INT NULL,
  ADD COLUMN IF NOT EXISTS empleado_eliminar INT NULL,
  ADD COLUMN IF NOT EXISTS concepto VARCHAR(255) NULL,
  ADD COLUMN IF NOT EXISTS fecha_crear DATETIME NULL,
  ADD COLUMN IF NOT EXISTS fecha_modificar DATETIME NULL,
  ADD COLUMN IF NOT EXISTS fecha_eliminar DATETIME NULL;
CREATE TABLE IF NOT EXISTS gstpr_prod_documento_ot (
  id_documento INT NOT NULL AUTO_INCREMENT PRIMARY KEY
) DEFAULT CHARSET=utf8mb4;
ALTER TABLE gstpr_prod_documento_ot
  ADD COLUMN IF NOT EXISTS id_documento INT NULL,
  ADD COLUMN IF NOT EXISTS asunto INT NULL,
  ADD COLUMN IF NOT EXISTS usuario_crear INT NULL,
  ADD COLUMN IF NOT EXISTS nombre_documento VARCHAR(255) NULL,
  ADD COLUMN IF NOT EXISTS correo VARCHAR(255) NULL,
  ADD COLUMN IF NOT EXISTS requerido CHAR(1) NULL,
  ADD COLUMN IF NOT EXISTS calidad CHAR(1) NULL,
  ADD COLUMN IF NOT EXISTS fecha_crear DATETIME NULL;
CREATE TABLE IF NOT EXISTS gstpr_prod_documentacion_gestion (
  id_documentacion INT NOT NULL AUTO_INCREMENT PRIMARY KEY
) DEFAULT CHARSET=utf8mb4;
ALTER TABLE gstpr_prod_documentacion_gestion
  ADD COLUMN IF NOT EXISTS id_documentacion INT NULL,
  ADD COLUMN IF NOT EXISTS id_not INT NULL,
  ADD COLUMN IF NOT EXISTS id_documento INT NULL,
  ADD COLUMN IF NOT EXISTS id_upload INT NULL,
  ADD COLUMN IF NOT EXISTS empleado_creacion INT NULL,
  ADD COLUMN IF NOT EXISTS empleado_modificacion INT NULL,
  ADD COLUMN IF NOT EXISTS requerido CHAR(1) NULL,
  ADD COLUMN IF NOT EXISTS fecha_creacion DATETIME NULL,
  ADD COLUMN IF NOT EXISTS fecha_modificacion DATETIME NULL,
  ADD COLUMN IF NOT EXISTS empleado_modifica INT NULL,
  ADD COLUMN IF NOT EXISTS fecha_modifica DATETIME NULL;
CREATE TABLE IF NOT EXISTS uploads (
  id_upload INT NOT NULL AUTO_INCREMENT PRIMARY KEY
) DEFAULT CHARSET=utf8mb4;
ALTER TABLE uploads
  ADD COLUMN IF NOT EXISTS id_upload INT NULL,
  ADD COLUMN IF NOT EXISTS id_estado INT NULL,
  ADD COLUMN IF NOT EXISTS id_empleado_upload INT NULL,
  ADD COLUMN IF NOT EXISTS id_tipo_fichero INT NULL,
  ADD COLUMN IF NOT EXISTS nombre_fichero VARCHAR(255) NULL,
  ADD COLUMN IF NOT EXISTS extension VARCHAR(255) NULL,
  ADD COLUMN IF NOT EXISTS fh_upload DATETIME NULL;
CREATE TABLE IF NOT EXISTS gstpr_prod_valoraciones (
  id_valoracion INT NOT NULL AUTO_INCREMENT PRIMARY KEY
) DEFAULT CHARSET=utf8mb4;
ALTER TABLE gstpr_prod_valoraciones
  ADD COLUMN IF NOT EXISTS id_valoracion INT NULL,
  ADD COLUMN IF NOT EXISTS id_not INT NULL,
  ADD COLUMN IF NOT EXISTS nombre VARCHAR(255) NULL,
  ADD COLUMN IF NOT EXISTS fecha_eliminacion DATETIME NULL;
CREATE TABLE IF NOT EXISTS gstpr_prod_tipo_actividad_cliente (
  id_tipo_actividad_cliente INT NOT NULL AUTO_INCREMENT PRIMARY KEY
) DEFAULT CHARSET=utf8mb4;
ALTER TABLE gstpr_prod_tipo_actividad_cliente
  ADD COLUMN IF NOT EXISTS id_tipo_actividad_cliente INT NULL,
  ADD COLUMN IF NOT EXISTS num_linea INT NULL,
  ADD COLUMN IF NOT EXISTS id_cliente INT NULL,
  ADD COLUMN IF NOT EXISTS tipo_Actividad_cliente VARCHAR(255) NULL;
CREATE TABLE IF NOT EXISTS gstpr_prod_tag (
  id_tag INT NOT NULL AUTO_INCREMENT PRIMARY KEY
) DEFAULT CHARSET=utf8mb4;
ALTER TABLE gstpr_prod_tag
  ADD COLUMN IF NOT EXISTS id_tag INT NULL,
  ADD COLUMN IF NOT EXISTS zona VARCHAR(255) NULL,
  ADD COLUMN IF NOT EXISTS Ubicacion_TAG VARCHAR(255) NULL;
CREATE TABLE IF NOT EXISTS gstpr_prod_clasificaciones_basicas (
  id_clasificacion INT NOT NULL AUTO_INCREMENT PRIMARY KEY
) DEFAULT CHARSET=utf8mb4;
ALTER TABLE gstpr_prod_clasificaciones_basicas
  ADD COLUMN IF NOT EXISTS id_clasificacion INT NULL,
  ADD COLUMN IF NOT EXISTS orden INT NULL,
  ADD COLUMN IF NOT EXISTS id_cliente INT NULL,
  ADD COLUMN IF NOT EXISTS elemento VARCHAR(255) NULL;
CREATE TABLE IF NOT EXISTS gstpr_prod_tipo_not (
  id_tipo_not INT NOT NULL AUTO_INCREMENT PRIMARY KEY
) DEFAULT CHARSET=utf8mb4;
ALTER TABLE gstpr_prod_tipo_not
  ADD COLUMN IF NOT EXISTS id_tipo_not INT NULL,
  ADD COLUMN IF NOT EXISTS id_cliente INT NULL,
  ADD COLUMN IF NOT EXISTS tipo_not VARCHAR(255) NULL;
CREATE TABLE IF NOT EXISTS centros_cotizacion (
  id_centro_cotizacion INT NOT NULL AUTO_INCREMENT PRIMARY KEY
) DEFAULT CHARSET=utf8mb4;
ALTER TABLE centros_cotizacion
  ADD COLUMN IF NOT EXISTS id_centro_cotizacion INT NULL,
  ADD COLUMN IF NOT EXISTS cod_empresa INT NULL,
  ADD COLUMN IF NOT EXISTS centro_cotizacion VARCHAR(255) NULL;
CREATE TABLE IF NOT EXISTS partes_horas (
  id_parte_hora INT NOT NULL AUTO_INCREMENT PRIMARY KEY
) DEFAULT CHARSET=utf8mb4;
ALTER TABLE partes_horas
  ADD COLUMN IF NOT EXISTS id_parte_hora INT NULL,
  ADD COLUMN IF NOT EXISTS id_empleado_parte INT NULL,
  ADD COLUMN IF NOT EXISTS fh_parte_hora DATETIME NULL;
CREATE TABLE IF NOT EXISTS historico_picajes (
  id_hist_picaje INT NOT NULL AUTO_INCREMENT PRIMARY KEY
) DEFAULT CHARSET=utf8mb4;
ALTER TABLE historico_picajes
  ADD COLUMN IF NOT EXISTS id_hist_picaje INT NULL,
  ADD COLUMN IF NOT EXISTS id_historico_contrato INT NULL,
  ADD COLUMN IF NOT EXISTS id_empleado INT NULL,
  ADD COLUMN IF NOT EXISTS revision INT NULL,
  ADD COLUMN IF NOT EXISTS id_subasunto INT NULL,
  ADD COLUMN IF NOT EXISTS id_empleado_creacion INT NULL,
  ADD COLUMN IF NOT EXISTS is_pdte_revisar INT NULL,
  ADD COLUMN IF NOT EXISTS origen_picaje INT NULL,
  ADD COLUMN IF NOT EXISTS id_parte_hora INT NULL,
  ADD COLUMN IF NOT EXISTS f_picaje DATE NULL,
  ADD COLUMN IF NOT EXISTS observaciones TEXT NULL,
  ADD COLUMN IF NOT EXISTS fh_creacion_picaje DATETIME NULL;
CREATE TABLE IF NOT EXISTS desglose_picaje (
  id_desglose_picaje INT NOT NULL AUTO_INCREMENT PRIMARY KEY
) DEFAULT CHARSET=utf8mb4;
ALTER TABLE desglose_picaje
  ADD COLUMN IF NOT EXISTS id_desglose_picaje INT NULL,
  ADD COLUMN IF NOT EXISTS id_historico_picaje INT NULL,
  ADD COLUMN IF NOT EXISTS id_tipo_hora INT NULL,
  ADD COLUMN IF NOT EXISTS horas DECIMAL(12,2) NULL;
CREATE TABLE IF NOT EXISTS gstpr_prod_partes_horas (
  id_prod_parte INT NOT NULL AUTO_INCREMENT PRIMARY KEY
) DEFAULT CHARSET=utf8mb4;
ALTER TABLE gstpr_prod_partes_horas
  ADD COLUMN IF NOT EXISTS id_prod_parte INT NULL,
  ADD COLUMN IF NOT EXISTS responsable INT NULL,
  ADD COLUMN IF NOT EXISTS empleado_conforma INT NULL,
  ADD COLUMN IF NOT EXISTS empleado_crear INT NULL,
  ADD COLUMN IF NOT EXISTS conformado TINYINT NULL,
  ADD COLUMN IF NOT EXISTS fecha DATE NULL,
  ADD COLUMN IF NOT EXISTS fecha_crear DATETIME NULL;
CREATE TABLE IF NOT EXISTS gstpr_prod_datos_partes_horas (
  id_linea INT NOT NULL AUTO_INCREMENT PRIMARY KEY
) DEFAULT CHARSET=utf8mb4;
ALTER TABLE gstpr_prod_datos_partes_horas
  ADD COLUMN IF NOT EXISTS id_linea INT NULL,
  ADD COLUMN IF NOT EXISTS id_prod_parte INT NULL,
  ADD COLUMN IF NOT EXISTS cod_empleado INT NULL,
  ADD COLUMN IF NOT EXISTS id_subasunto INT NULL,
  ADD COLUMN IF NOT EXISTS id_not INT NULL,
  ADD COLUMN IF NOT EXISTS id_tipo_hora INT NULL,
  ADD COLUMN IF NOT EXISTS conformado TINYINT NULL,
  ADD COLUMN IF NOT EXISTS normales DECIMAL(12,2) NULL,
  ADD COLUMN IF NOT EXISTS dato_parte VARCHAR(255) NULL;
CREATE TABLE IF NOT EXISTS gstpr_prod_partes_horas_asuntos (
  id_parte_asunto INT NOT NULL AUTO_INCREMENT PRIMARY KEY
) DEFAULT CHARSET=utf8mb4;
ALTER TABLE gstpr_prod_partes_horas_asuntos
  ADD COLUMN IF NOT EXISTS id_parte_asunto INT NULL,
  ADD COLUMN IF NOT EXISTS id_prod_parte INT NULL,
  ADD COLUMN IF NOT EXISTS id_asunto INT NULL,
  ADD COLUMN IF NOT EXISTS empleado_conforma INT NULL,
  ADD COLUMN IF NOT EXISTS conformado TINYINT NULL,
  ADD COLUMN IF NOT EXISTS observaciones TEXT NULL,
  ADD COLUMN IF NOT EXISTS fecha_conforma DATETIME NULL;
CREATE TABLE IF NOT EXISTS gstpr_prod_subc_albaranes (
  id_albaran INT NOT NULL AUTO_INCREMENT PRIMARY KEY
) DEFAULT CHARSET=utf8mb4;
ALTER TABLE gstpr_prod_subc_albaranes
  ADD COLUMN IF NOT EXISTS id_albaran INT NULL,
  ADD COLUMN IF NOT EXISTS id_posicion INT NULL,
  ADD COLUMN IF NOT EXISTS id_asunto INT NULL,
  ADD COLUMN IF NOT EXISTS empleado_crear INT NULL,
  ADD COLUMN IF NOT EXISTS empleado_modificar INT NULL,
  ADD COLUMN IF NOT EXISTS empleado_eliminar INT NULL,
  ADD COLUMN IF NOT EXISTS albaran VARCHAR(255) NULL,
  ADD COLUMN IF NOT EXISTS id_subcontratista VARCHAR(255) NULL,
  ADD COLUMN IF NOT EXISTS id_pedido VARCHAR(255) NULL,
  ADD COLUMN IF NOT EXISTS factura VARCHAR(255) NULL,
  ADD COLUMN IF NOT EXISTS fecha DATE NULL,
  ADD COLUMN IF NOT EXISTS fecha_crear DATETIME NULL,
  ADD COLUMN IF NOT EXISTS fecha_modificar DATETIME NULL,
  ADD COLUMN IF NOT EXISTS fecha_eliminar DATETIME NULL;
CREATE TABLE IF NOT EXISTS gstpr_prod_subc_mant (
  id_articulo_albaran INT NOT NULL AUTO_INCREMENT PRIMARY KEY
) DEFAULT CHARSET=utf8mb4;
ALTER TABLE gstpr_prod_subc_mant
  ADD COLUMN IF NOT EXISTS id_articulo_albaran INT NULL,
  ADD COLUMN IF NOT EXISTS id_not INT NULL,
  ADD COLUMN IF NOT EXISTS id_albaran INT NULL,
  ADD COLUMN IF NOT EXISTS id_articulo INT NULL,
  ADD COLUMN IF NOT EXISTS cargo_cliente INT NULL,
  ADD COLUMN IF NOT EXISTS cerrado INT NULL,
  ADD COLUMN IF NOT EXISTS identificador INT NULL,
  ADD COLUMN IF NOT EXISTS empleado_crear INT NULL,
  ADD COLUMN IF NOT EXISTS empleado_modificar INT NULL,
  ADD COLUMN IF NOT EXISTS empleado_eliminar INT NULL,
  ADD COLUMN IF NOT EXISTS f_inicio DATE NULL,
  ADD COLUMN IF NOT EXISTS f_fin DATE NULL,
  ADD COLUMN IF NOT EXISTS h_inicio VARCHAR(255) NULL,
  ADD COLUMN IF NOT EXISTS h_fin VARCHAR(255) NULL,
  ADD COLUMN IF NOT EXISTS observaciones TEXT NULL,
  ADD COLUMN IF NOT EXISTS cota DECIMAL(12,2) NULL,
  ADD COLUMN IF NOT EXISTS alto DECIMAL(12,2) NULL,
  ADD COLUMN IF NOT EXISTS largo DECIMAL(12,2) NULL,
  ADD COLUMN IF NOT EXISTS ancho DECIMAL(12,2) NULL,
  ADD COLUMN IF NOT EXISTS cantidad DECIMAL(12,2) NULL,
  ADD COLUMN IF NOT EXISTS fecha_crear DATETIME NULL,
  ADD COLUMN IF NOT EXISTS fecha_modificar DATETIME NULL,
  ADD COLUMN IF NOT EXISTS fecha_eliminar DATETIME NULL;
CREATE TABLE IF NOT EXISTS gstpr_prod_subc_alias_art (
  id_articulo INT NOT NULL AUTO_INCREMENT PRIMARY KEY
) DEFAULT CHARSET=utf8mb4;
ALTER TABLE gstpr_prod_subc_alias_art
  ADD COLUMN IF NOT EXISTS id_articulo INT NULL,
  ADD COLUMN IF NOT EXISTS id_asunto INT NULL,
  ADD COLUMN IF NOT EXISTS posicion INT NULL,
  ADD COLUMN IF NOT EXISTS empleado_crear INT NULL,
  ADD COLUMN IF NOT EXISTS empleado_modificar INT NULL,
  ADD COLUMN IF NOT EXISTS empleado_eliminar INT NULL,
  ADD COLUMN IF NOT EXISTS alias_articulo VARCHAR(255) NULL,
  ADD COLUMN IF NOT EXISTS id_subcontrata VARCHAR(255) NULL,
  ADD COLUMN IF NOT EXISTS ud VARCHAR(255) NULL,
  ADD COLUMN IF NOT EXISTS articulo_compras VARCHAR(255) NULL,
  ADD COLUMN IF NOT EXISTS cargo_cliente VARCHAR(255) NULL,
  ADD COLUMN IF NOT EXISTS precio DECIMAL(12,2) NULL,
  ADD COLUMN IF NOT EXISTS descuento DECIMAL(12,2) NULL,
  ADD COLUMN IF NOT EXISTS precio_adicional DECIMAL(12,2) NULL,
  ADD COLUMN IF NOT EXISTS min_facturable DECIMAL(12,2) NULL,
  ADD COLUMN IF NOT EXISTS observaciones TEXT NULL,
  ADD COLUMN IF NOT EXISTS fecha_crear DATETIME NULL,
  ADD COLUMN IF NOT EXISTS fecha_modificar DATETIME NULL,
  ADD COLUMN IF NOT EXISTS fecha_eliminar DATETIME NULL;
CREATE TABLE IF NOT EXISTS gstpr_prod_subc_incrementos (
  id_incr INT NOT NULL AUTO_INCREMENT PRIMARY KEY
) DEFAULT CHARSET=utf8mb4;
ALTER TABLE gstpr_prod_subc_incrementos
  ADD COLUMN IF NOT EXISTS id_incr INT NULL,
  ADD COLUMN IF NOT EXISTS tipo INT NULL,
  ADD COLUMN IF NOT EXISTS nombre VARCHAR(255) NULL,
  ADD COLUMN IF NOT EXISTS id_empresa_subcontratista VARCHAR(255) NULL,
  ADD COLUMN IF NOT EXISTS valor DECIMAL(12,2) NULL;
CREATE TABLE IF NOT EXISTS gstpr_prod_subc_incr_aplicados (
  id_incr_aplicado INT NOT NULL AUTO_INCREMENT PRIMARY KEY
) DEFAULT CHARSET=utf8mb4;
ALTER TABLE gstpr_prod_subc_incr_aplicados
  ADD COLUMN IF NOT EXISTS id_incr_aplicado INT NULL,
  ADD COLUMN IF NOT EXISTS id_incremento INT NULL,
  ADD COLUMN IF NOT EXISTS id_articulo INT NULL,
  ADD COLUMN IF NOT EXISTS empleado_crear INT NULL,
  ADD COLUMN IF NOT EXISTS empleado_eliminar INT NULL,
  ADD COLUMN IF NOT EXISTS cantidad DECIMAL(12,2) NULL,
  ADD COLUMN IF NOT EXISTS fecha_crear DATETIME NULL,
  ADD COLUMN IF NOT EXISTS fecha_eliminar DATETIME NULL;
CREATE TABLE IF NOT EXISTS gstpr_mnto_posicion_gastos (
  id_identificador INT NOT NULL AUTO_INCREMENT PRIMARY KEY
) DEFAULT CHARSET=utf8mb4;
ALTER TABLE gstpr_mnto_posicion_gastos
  ADD COLUMN IF NOT EXISTS id_identificador INT NULL,
  ADD COLUMN IF NOT EXISTS id_articulo INT NULL,
  ADD COLUMN IF NOT EXISTS id_albaran INT NULL,
  ADD COLUMN IF NOT EXISTS id_posicion INT NULL,
  ADD COLUMN IF NOT EXISTS empleado_crear INT NULL,
  ADD COLUMN IF NOT EXISTS identificador VARCHAR(255) NULL,
  ADD COLUMN IF NOT EXISTS albaran VARCHAR(255) NULL,
  ADD COLUMN IF NOT EXISTS id_subcontratista VARCHAR(255) NULL,
  ADD COLUMN IF NOT EXISTS fecha_crear DATETIME NULL,
  ADD COLUMN IF NOT EXISTS fecha_eliminar DATETIME NULL;
CREATE TABLE IF NOT EXISTS gstpr_procesos_guardados (
  id_proceso INT NOT NULL AUTO_INCREMENT PRIMARY KEY
) DEFAULT CHARSET=utf8mb4;
ALTER TABLE gstpr_procesos_guardados
  ADD COLUMN IF NOT EXISTS id_proceso INT NULL,
  ADD COLUMN IF NOT EXISTS usuario INT NULL,
  ADD COLUMN IF NOT EXISTS tabla VARCHAR(255) NULL,
  ADD COLUMN IF NOT EXISTS accion VARCHAR(255) NULL,
  ADD COLUMN IF NOT EXISTS id_registro VARCHAR(255) NULL,
  ADD COLUMN IF NOT EXISTS fecha DATETIME NULL;
CREATE TABLE IF NOT EXISTS gstpr_errores (
  id_error INT NOT NULL AUTO_INCREMENT PRIMARY KEY
) DEFAULT CHARSET=utf8mb4;
ALTER TABLE gstpr_errores
  ADD COLUMN IF NOT EXISTS id_error INT NULL,
  ADD COLUMN IF NOT EXISTS usuario INT NULL,
  ADD COLUMN IF NOT EXISTS tabla VARCHAR(255) NULL,
  ADD COLUMN IF NOT EXISTS accion VARCHAR(255) NULL,
  ADD COLUMN IF NOT EXISTS id_registro VARCHAR(255) NULL,
  ADD COLUMN IF NOT EXISTS error_num VARCHAR(255) NULL,
  ADD COLUMN IF NOT EXISTS error_descr TEXT NULL,
  ADD COLUMN IF NOT EXISTS fecha DATETIME NULL;
CREATE TABLE IF NOT EXISTS delegaciones (
  id_delegacion INT NOT NULL AUTO_INCREMENT PRIMARY KEY
) DEFAULT CHARSET=utf8mb4;
ALTER TABLE delegaciones
  ADD COLUMN IF NOT EXISTS id_delegacion INT NULL,
  ADD COLUMN IF NOT EXISTS cod_delegacion_compras VARCHAR(255) NULL;
CREATE UNIQUE INDEX IF NOT EXISTS ux_documentacion_not_documento ON gstpr_prod_documentacion_gestion (id_not, id_documento);
-- The read-only mirror of the Murano (Sage) purchasing data: a second schema on the same server.
CREATE DATABASE IF NOT EXISTS murano DEFAULT CHARSET=utf8mb4;
CREATE TABLE IF NOT EXISTS murano.murano_CabeceraPedidoProveedor (
  CodigoEmpresa INT NULL,
  EjercicioPedido VARCHAR(255) NULL,
  SeriePedido VARCHAR(255) NULL,
  NumeroPedido VARCHAR(255) NULL,
  CodigoProveedor VARCHAR(255) NULL,
  RazonSocial VARCHAR(255) NULL
) DEFAULT CHARSET=utf8mb4;
ALTER TABLE murano.murano_CabeceraPedidoProveedor
  ADD COLUMN IF NOT EXISTS CodigoEmpresa INT NULL,
  ADD COLUMN IF NOT EXISTS EjercicioPedido VARCHAR(255) NULL,
  ADD COLUMN IF NOT EXISTS SeriePedido VARCHAR(255) NULL,
  ADD COLUMN IF NOT EXISTS NumeroPedido VARCHAR(255) NULL,
  ADD COLUMN IF NOT EXISTS CodigoProveedor VARCHAR(255) NULL,
  ADD COLUMN IF NOT EXISTS RazonSocial VARCHAR(255) NULL;
CREATE TABLE IF NOT EXISTS murano.murano_LineasPedidoProveedor (
  CodigoEmpresa INT NULL,
  EjercicioPedido VARCHAR(255) NULL,
  SeriePedido VARCHAR(255) NULL,
  NumeroPedido VARCHAR(255) NULL,
  CodigoArticulo VARCHAR(255) NULL,
  CodigoProyecto VARCHAR(255) NULL
) DEFAULT CHARSET=utf8mb4;
ALTER TABLE murano.murano_LineasPedidoProveedor
  ADD COLUMN IF NOT EXISTS CodigoEmpresa INT NULL,
  ADD COLUMN IF NOT EXISTS EjercicioPedido VARCHAR(255) NULL,
  ADD COLUMN IF NOT EXISTS SeriePedido VARCHAR(255) NULL,
  ADD COLUMN IF NOT EXISTS NumeroPedido VARCHAR(255) NULL,
  ADD COLUMN IF NOT EXISTS CodigoArticulo VARCHAR(255) NULL,
  ADD COLUMN IF NOT EXISTS CodigoProyecto VARCHAR(255) NULL;
CREATE TABLE IF NOT EXISTS murano.murano_Articulos (
  CodigoEmpresa INT NULL,
  CodigoArticulo VARCHAR(255) NULL,
  CodigoFamilia VARCHAR(255) NULL,
  CodigoSubfamilia VARCHAR(255) NULL,
  DescripcionArticulo VARCHAR(255) NULL
) DEFAULT CHARSET=utf8mb4;
ALTER TABLE murano.murano_Articulos
  ADD COLUMN IF NOT EXISTS CodigoEmpresa INT NULL,
  ADD COLUMN IF NOT EXISTS CodigoArticulo VARCHAR(255) NULL,
  ADD COLUMN IF NOT EXISTS CodigoFamilia VARCHAR(255) NULL,
  ADD COLUMN IF NOT EXISTS CodigoSubfamilia VARCHAR(255) NULL,
  ADD COLUMN IF NOT EXISTS DescripcionArticulo VARCHAR(255) NULL;
CREATE TABLE IF NOT EXISTS murano.murano_Familias (
  idFamilia INT NULL,
  CodigoEmpresa INT NULL,
  CodigoFamilia VARCHAR(255) NULL,
  CodigoSubfamilia VARCHAR(255) NULL,
  Descripcion VARCHAR(255) NULL
) DEFAULT CHARSET=utf8mb4;
ALTER TABLE murano.murano_Familias
  ADD COLUMN IF NOT EXISTS idFamilia INT NULL,
  ADD COLUMN IF NOT EXISTS CodigoEmpresa INT NULL,
  ADD COLUMN IF NOT EXISTS CodigoFamilia VARCHAR(255) NULL,
  ADD COLUMN IF NOT EXISTS CodigoSubfamilia VARCHAR(255) NULL,
  ADD COLUMN IF NOT EXISTS Descripcion VARCHAR(255) NULL;
CREATE TABLE IF NOT EXISTS murano.murano_productos_agrupados (
  idfamilia INT NULL,
  idSubfamilia INT NULL,
  id_agrupacion INT NULL
) DEFAULT CHARSET=utf8mb4;
ALTER TABLE murano.murano_productos_agrupados
  ADD COLUMN IF NOT EXISTS idfamilia INT NULL,
  ADD COLUMN IF NOT EXISTS idSubfamilia INT NULL,
  ADD COLUMN IF NOT EXISTS id_agrupacion INT NULL;
CREATE TABLE IF NOT EXISTS murano.murano_agrupaciones (
  id_agrupacion INT NULL,
  nombre VARCHAR(255) NULL
) DEFAULT CHARSET=utf8mb4;
ALTER TABLE murano.murano_agrupaciones
  ADD COLUMN IF NOT EXISTS id_agrupacion INT NULL,
  ADD COLUMN IF NOT EXISTS nombre VARCHAR(255) NULL;
CREATE TABLE IF NOT EXISTS murano.murano_Proveedores (
  CodigoEmpresa INT NULL,
  CodigoProveedor VARCHAR(255) NULL,
  RazonSocial VARCHAR(255) NULL
) DEFAULT CHARSET=utf8mb4;
ALTER TABLE murano.murano_Proveedores
  ADD COLUMN IF NOT EXISTS CodigoEmpresa INT NULL,
  ADD COLUMN IF NOT EXISTS CodigoProveedor VARCHAR(255) NULL,
  ADD COLUMN IF NOT EXISTS RazonSocial VARCHAR(255) NULL;
-- The hour types Form_Produccion.definir_tipohora books by fixed id (1/6 normal day/night, 2/5 extra day/night, 3 holiday;
-- 4/17 extra and 16 holiday for maintenance asuntos); 1 and 2 are named as the code reads them (N, E).
INSERT IGNORE INTO gstpr_prod_tipo_hora (id_tipo_hora, tipo_hora) VALUES (1, 'N'), (2, 'E'), (3, 'Festiva'),
  (4, 'Extra mantenimiento'), (5, 'Extra nocturna'), (6, 'Nocturna'), (16, 'Festiva mantenimiento'), (17, 'Extra nocturna mantenimiento');

-- Client daily report (Exportar.generar_parte_norravex_NUEVO): DNIs and the subcontractors' client codes.
ALTER TABLE empleados ADD COLUMN IF NOT EXISTS dni_sf VARCHAR(20) NULL;
CREATE TABLE IF NOT EXISTS gstpr_prod_subcontratistas (
  id_empresa_subcontratista INT NOT NULL AUTO_INCREMENT PRIMARY KEY
) DEFAULT CHARSET=utf8mb4;
ALTER TABLE gstpr_prod_subcontratistas ADD COLUMN IF NOT EXISTS cod_norravex VARCHAR(255) NULL;
ALTER TABLE gstpr_prod_empleados_no_solvirel ADD COLUMN IF NOT EXISTS dni VARCHAR(20) NULL;
ALTER TABLE gstpr_prod_empleados_no_solvirel ADD COLUMN IF NOT EXISTS id_empresa_subcontratista INT NULL;

-- Import of the client's N+1/N+2 programming (Exportar.leer_fecha_programcion_Norravex).
ALTER TABLE subasuntos ADD COLUMN IF NOT EXISTS siglas_prev VARCHAR(50) NULL;
ALTER TABLE subasuntos ADD COLUMN IF NOT EXISTS siglas_post VARCHAR(50) NULL;
ALTER TABLE gstpr_prod_programacion_n1_n2 ADD COLUMN IF NOT EXISTS empleado_crea INT NULL;
ALTER TABLE gstpr_prod_programacion_n1_n2 ADD COLUMN IF NOT EXISTS fecha_crea DATETIME NULL;

-- ==== isometrico ====
ALTER TABLE empleados ADD COLUMN IF NOT EXISTS nombre VARCHAR(100) NULL;
ALTER TABLE empleados ADD COLUMN IF NOT EXISTS apellidos VARCHAR(150) NULL;
ALTER TABLE empleados ADD COLUMN IF NOT EXISTS nombre_completo VARCHAR(250) NULL;
ALTER TABLE empleados ADD COLUMN IF NOT EXISTS cod_soldador VARCHAR(20) NULL;
CREATE TABLE IF NOT EXISTS historico_contratos (
  id INT NOT NULL AUTO_INCREMENT PRIMARY KEY, cod_empleado INT NOT NULL, f_alta DATE NULL, f_baja DATE NULL
) DEFAULT CHARSET=utf8mb4;
CREATE TABLE IF NOT EXISTS delegaciones (
  id_delegacion INT NOT NULL AUTO_INCREMENT PRIMARY KEY, delegacion VARCHAR(150) NULL, cod_tipo VARCHAR(50) NULL, id_empresa INT NULL
) DEFAULT CHARSET=utf8mb4;
CREATE TABLE IF NOT EXISTS uploads (
  id INT NOT NULL AUTO_INCREMENT PRIMARY KEY, nombre_fichero VARCHAR(500) NULL, extension VARCHAR(20) NULL, id_estado INT NULL,
  id_empleado_upload INT NULL, id_tipo_fichero INT NULL, fh_upload DATETIME NULL
) DEFAULT CHARSET=utf8mb4;
CREATE TABLE IF NOT EXISTS gstpr_prod_obra_generica (
  id_obra_generica INT NOT NULL AUTO_INCREMENT PRIMARY KEY, obra_generica VARCHAR(200) NULL
) DEFAULT CHARSET=utf8mb4;
CREATE TABLE IF NOT EXISTS gstpr_prod_contrato_cliente (
  id_contrato INT NOT NULL AUTO_INCREMENT PRIMARY KEY, id_asunto INT NULL, id_cliente INT NULL, obra_generica INT NULL
) DEFAULT CHARSET=utf8mb4;
ALTER TABLE gstpr_prod_contrato_cliente ADD COLUMN IF NOT EXISTS id_asunto INT NULL;
ALTER TABLE gstpr_prod_contrato_cliente ADD COLUMN IF NOT EXISTS id_cliente INT NULL;
ALTER TABLE gstpr_prod_contrato_cliente ADD COLUMN IF NOT EXISTS obra_generica INT NULL;

-- isometrics and their catalogues
CREATE TABLE IF NOT EXISTS gstpr_iso_isometricos (
  id_isometrico INT NOT NULL AUTO_INCREMENT PRIMARY KEY, cod_isometrico VARCHAR(250) NULL,
  id_diametro INT NULL, id_system INT NULL, id_unidad INT NULL, id_modulo INT NULL, id_linea INT NULL, id_hoja INT NULL,
  id_categoria INT NULL, id_servicio INT NULL, id_especificacion INT NULL, id_material INT NULL,
  id_empleado INT NULL, fecha_creacion DATE NULL, id_asunto INT NULL, id_obra_generica INT NULL,
  fecha_eliminar DATE NULL, id_empleado_eliminar INT NULL
) DEFAULT CHARSET=utf8mb4;
CREATE TABLE IF NOT EXISTS gstpr_iso_revision (
  id_revision INT NOT NULL AUTO_INCREMENT PRIMARY KEY, id_isometrico INT NULL, revision INT NULL, fecha_revision DATE NULL, observaciones TEXT NULL
) DEFAULT CHARSET=utf8mb4;
CREATE TABLE IF NOT EXISTS gstpr_iso_system (
  id_system INT NOT NULL AUTO_INCREMENT PRIMARY KEY, system VARCHAR(150) NULL, id_asunto INT NULL, cliente INT NULL, centro INT NULL
) DEFAULT CHARSET=utf8mb4;
CREATE TABLE IF NOT EXISTS gstpr_iso_unidad (
  id_unidad INT NOT NULL AUTO_INCREMENT PRIMARY KEY, unidad VARCHAR(150) NULL, id_asunto INT NULL, cliente INT NULL, centro INT NULL
) DEFAULT CHARSET=utf8mb4;
CREATE TABLE IF NOT EXISTS gstpr_iso_modulo (
  id_modulo INT NOT NULL AUTO_INCREMENT PRIMARY KEY, modulo VARCHAR(150) NULL, id_asunto INT NULL, cliente INT NULL, centro INT NULL, id_isometrico INT NULL
) DEFAULT CHARSET=utf8mb4;
CREATE TABLE IF NOT EXISTS gstpr_iso_linea (
  id_linea INT NOT NULL AUTO_INCREMENT PRIMARY KEY, linea VARCHAR(150) NULL, id_asunto INT NULL, cliente INT NULL, centro INT NULL, asunto INT NULL
) DEFAULT CHARSET=utf8mb4;
CREATE TABLE IF NOT EXISTS gstpr_iso_hoja (
  id_hoja INT NOT NULL AUTO_INCREMENT PRIMARY KEY, hoja VARCHAR(50) NULL, id_asunto INT NULL, obra_generica INT NULL
) DEFAULT CHARSET=utf8mb4;
CREATE TABLE IF NOT EXISTS gstpr_iso_categoria (
  id_categoria INT NOT NULL AUTO_INCREMENT PRIMARY KEY, categoria VARCHAR(150) NULL
) DEFAULT CHARSET=utf8mb4;
CREATE TABLE IF NOT EXISTS gstpr_iso_servicio (
  id_servicio INT NOT NULL AUTO_INCREMENT PRIMARY KEY, servicio VARCHAR(150) NULL
) DEFAULT CHARSET=utf8mb4;
CREATE TABLE IF NOT EXISTS gstpr_iso_especificacion (
  id_especificacion INT NOT NULL AUTO_INCREMENT PRIMARY KEY, especificacion VARCHAR(150) NULL
) DEFAULT CHARSET=utf8mb4;
CREATE TABLE IF NOT EXISTS gstpr_iso_materiales_end (
  id_materiales_porcentaje_end INT NOT NULL PRIMARY KEY, materiales_end VARCHAR(50) NULL
) DEFAULT CHARSET=utf8mb4;
INSERT IGNORE INTO gstpr_iso_materiales_end (id_materiales_porcentaje_end, materiales_end) VALUES (1,'AC'),(2,'Aleado'),(3,'Inox');
CREATE TABLE IF NOT EXISTS gstpr_iso_material (
  id_material INT NOT NULL AUTO_INCREMENT PRIMARY KEY, material VARCHAR(150) NULL, id_material_end INT NULL
) DEFAULT CHARSET=utf8mb4;
CREATE TABLE IF NOT EXISTS gstpr_iso_diametros (
  id_diametro INT NOT NULL AUTO_INCREMENT PRIMARY KEY, diametro_pulgadas VARCHAR(20) NULL, diametro_centesimal DECIMAL(10,3) NULL, placas INT NULL
) DEFAULT CHARSET=utf8mb4;
-- a few standard pipe sizes (nominal inches, RT films a joint): Isometrico's Load needs one to open
INSERT IGNORE INTO gstpr_iso_diametros (id_diametro, diametro_pulgadas, diametro_centesimal, placas) VALUES (1,'1/2"',0.5,2),(2,'3/4"',0.75,2),
  (3,'1"',1,2),(4,'1 1/2"',1.5,2),(5,'2"',2,2),(6,'3"',3,3),(7,'4"',4,3),(8,'6"',6,4),(9,'8"',8,4),(10,'10"',10,5),(11,'12"',12,6);
CREATE TABLE IF NOT EXISTS gstpr_iso_rating (
  id_rating INT NOT NULL AUTO_INCREMENT PRIMARY KEY, rating VARCHAR(50) NULL
) DEFAULT CHARSET=utf8mb4;
CREATE TABLE IF NOT EXISTS gstpr_iso_schedule (
  id_schedule INT NOT NULL AUTO_INCREMENT PRIMARY KEY, `schedule` VARCHAR(50) NULL
) DEFAULT CHARSET=utf8mb4;
-- joint types: the ids are the suffixes of the END GroupBoxes (Líneas tab), the names their captions
CREATE TABLE IF NOT EXISTS gstpr_iso_tipo_union (
  id_tipo_union INT NOT NULL AUTO_INCREMENT PRIMARY KEY, tipo_union VARCHAR(50) NULL
) DEFAULT CHARSET=utf8mb4;
INSERT IGNORE INTO gstpr_iso_tipo_union (id_tipo_union, tipo_union) VALUES (1,'BW'),(2,'INJ45'),(3,'INJ90'),(4,'OLET'),(5,'WELD'),(6,'SP'),(7,'SW'),
  (8,'THR'),(9,'THRS'),(11,'REF'),(12,'CUN'),(13,'BD'),(14,'TH'),(15,'BR');
CREATE TABLE IF NOT EXISTS gstpr_iso_zonas_trabajo (
  id_zona_trabajo INT NOT NULL AUTO_INCREMENT PRIMARY KEY, zona_trabajo VARCHAR(10) NULL
) DEFAULT CHARSET=utf8mb4;
INSERT IGNORE INTO gstpr_iso_zonas_trabajo (id_zona_trabajo, zona_trabajo) VALUES (1,'FW'),(2,'WS'),(3,'GW');
CREATE TABLE IF NOT EXISTS gstpr_iso_spool (
  id_spool INT NOT NULL AUTO_INCREMENT PRIMARY KEY, spool VARCHAR(150) NULL, id_isometrico INT NULL, fecha_trameado DATE NULL,
  empleado_tramear INT NULL, responsable_ejecucion INT NULL, id_usuario_crear INT NULL, fecha_crear DATE NULL
) DEFAULT CHARSET=utf8mb4;
CREATE TABLE IF NOT EXISTS gstpr_iso_union (
  id_union INT NOT NULL AUTO_INCREMENT PRIMARY KEY, cod_union VARCHAR(100) NULL, id_isometrico INT NULL, id_diametro INT NULL,
  id_tipo_union INT NULL, id_zona_trabajo INT NULL, id_schedule INT NULL, id_rating INT NULL, id_material INT NULL,
  id_circuito INT NULL, spool INT NULL, pulgadas_equivalentes DECIMAL(12,3) NULL, fecha_creacion DATE NULL,
  id_revision_creacion INT NULL, colada1 INT NULL, colada2 INT NULL, agrupacion_01 INT NULL, agrupacion_02 INT NULL,
  observaciones TEXT NULL, fecha_eliminar DATE NULL, id_empleado_eliminar INT NULL, id_revision_eliminacion INT NULL, fecha_anula DATE NULL
) DEFAULT CHARSET=utf8mb4;
CREATE TABLE IF NOT EXISTS gstpr_iso_produccion (
  id_produccion INT NOT NULL AUTO_INCREMENT PRIMARY KEY, id_union INT NULL, id_cod_repeticion INT NULL,
  armado1 INT NULL, armado2 INT NULL, soldado1 INT NULL, soldado2 INT NULL, fecha_armado DATE NULL, fecha_soldado DATE NULL,
  material_aporte INT NULL, id_wps INT NULL, lastmodified TIMESTAMP NOT NULL DEFAULT CURRENT_TIMESTAMP ON UPDATE CURRENT_TIMESTAMP
) DEFAULT CHARSET=utf8mb4;
CREATE TABLE IF NOT EXISTS gstpr_iso_codigo_repeticion (
  id_cod_repeticion INT NOT NULL AUTO_INCREMENT PRIMARY KEY, cod_repeticion VARCHAR(10) NULL
) DEFAULT CHARSET=utf8mb4;
CREATE TABLE IF NOT EXISTS gstpr_iso_repeticion_ensayos (
  id_repeticion INT NOT NULL AUTO_INCREMENT PRIMARY KEY, id_union INT NULL, fecha DATE NULL, id_informe INT NULL,
  cod_repeticion INT NULL, cod_repeticion_siguiente INT NULL
) DEFAULT CHARSET=utf8mb4;
ALTER TABLE gstpr_iso_repeticion_ensayos CHANGE COLUMN IF EXISTS id_repeticion_ensayo id_repeticion INT NOT NULL AUTO_INCREMENT;

-- quality: circuits, batches, tests, reports, heats
CREATE TABLE IF NOT EXISTS gstpr_calidad_coeficientes_equivalentes (
  id_coeficiente INT NOT NULL AUTO_INCREMENT PRIMARY KEY, id_tipo_union INT NULL, id_diametro INT NULL, id_sch INT NULL, id_rating INT NULL, coeficiente DECIMAL(10,4) NULL
) DEFAULT CHARSET=utf8mb4;
CREATE TABLE IF NOT EXISTS gstpr_calidad_circuitos (
  id_circuito INT NOT NULL AUTO_INCREMENT PRIMARY KEY, numero_circuito VARCHAR(100) NULL, presion VARCHAR(50) NULL, id_asunto INT NULL,
  id_obra_generica INT NULL, tipo_prueba INT NULL, fecha_limite DATE NULL, usuario INT NULL, fecha_crear DATE NULL, fecha_modif DATE NULL,
  agrupacion_01 INT NULL, agrupacion_02 INT NULL, prueba_realizada INT NULL
) DEFAULT CHARSET=utf8mb4;
CREATE TABLE IF NOT EXISTS gstpr_calidad_subcircuitos (
  id_subcircuito INT NOT NULL AUTO_INCREMENT PRIMARY KEY, subcircuito VARCHAR(100) NULL, id_circuito INT NULL
) DEFAULT CHARSET=utf8mb4;
CREATE TABLE IF NOT EXISTS gstpr_calidad_laboratorios (
  id_laboratorio INT NOT NULL AUTO_INCREMENT PRIMARY KEY, laboratorio VARCHAR(150) NULL
) DEFAULT CHARSET=utf8mb4;
CREATE TABLE IF NOT EXISTS gstpr_calidad_remesas (
  id_remesa INT NOT NULL AUTO_INCREMENT PRIMARY KEY, remesa VARCHAR(200) NULL, id_laboratorio INT NULL, fecha_aviso DATE NULL,
  fecha_ensayo DATE NULL, id_usuario_modif INT NULL, fecha_modificacion DATE NULL, id_asunto INT NULL, id_obra_generica INT NULL
) DEFAULT CHARSET=utf8mb4;
-- test types: the ids are the suffixes of the END radios, orden the column in the marking panel (3 and 5 are RX)
CREATE TABLE IF NOT EXISTS gstpr_calidad_tipos_ensayos (
  id_ensayo INT NOT NULL PRIMARY KEY, nombre_ensayo VARCHAR(100) NULL, orden INT NULL
) DEFAULT CHARSET=utf8mb4;
INSERT IGNORE INTO gstpr_calidad_tipos_ensayos (id_ensayo, nombre_ensayo, orden) VALUES (16,'Visual',1),(17,'L.P. Bisel',2),(1,'RxATT',3),(5,'Trat. Térm.',4),
  (15,'RxDTT',5),(2,'L.P. Final',6),(6,'Durezas',7),(4,'P.M.',8),(3,'US',9),(7,'I.P.M.',10),(8,'Ferrita',11);
CREATE TABLE IF NOT EXISTS gstpr_calidad_datos_remesa (
  id_ensayo_union INT NOT NULL AUTO_INCREMENT PRIMARY KEY, remesa INT NULL, id_isometrico INT NULL, id_union INT NULL,
  id_tipo_ensayo INT NULL, requerida CHAR(1) NULL, realizado TINYINT NULL, id_usuario_modif INT NULL, fecha_modificacion DATE NULL,
  fecha_eliminacion DATE NULL, id_usuario_eliminacion INT NULL, causa_no_repetir VARCHAR(500) NULL, id_cod_repeticion INT NULL
) DEFAULT CHARSET=utf8mb4;
CREATE TABLE IF NOT EXISTS gstpr_calidad_resultados_ensayos (
  id_resultado_ensayo INT NOT NULL AUTO_INCREMENT PRIMARY KEY, id_ensayo INT NULL, id_informe INT NULL, id_union INT NULL,
  Resultado INT NULL, sector VARCHAR(50) NULL, inicio INT NULL, fin INT NULL, placas INT NULL, liberado TINYINT NULL,
  id_linea_remesa INT NULL, id_revision_realizacion INT NULL, id_usuario_modif INT NULL, fecha_modificacion DATE NULL
) DEFAULT CHARSET=utf8mb4;
CREATE TABLE IF NOT EXISTS gstpr_calidad_porcentajes_end (
  id_porcentaje INT NOT NULL AUTO_INCREMENT PRIMARY KEY, id_tipo_union INT NULL, id_material_porcentaje_end INT NULL, porcentaje INT NULL,
  id_asunto INT NULL, id_obra_generica INT NULL, fecha_modificacion DATE NULL, usuario_modificacion INT NULL, id_tipoensayo INT NULL
) DEFAULT CHARSET=utf8mb4;
CREATE TABLE IF NOT EXISTS gstpr_calidad_coladas (
  id_colada INT NOT NULL AUTO_INCREMENT PRIMARY KEY, colada VARCHAR(150) NULL
) DEFAULT CHARSET=utf8mb4;
CREATE TABLE IF NOT EXISTS gstpr_calidad_coladas_asunto (
  id INT NOT NULL AUTO_INCREMENT PRIMARY KEY, id_colada INT NULL, id_asunto INT NULL
) DEFAULT CHARSET=utf8mb4;
CREATE TABLE IF NOT EXISTS gstpr_calidad_wps (
  id_wps INT NOT NULL AUTO_INCREMENT PRIMARY KEY, procedimiento VARCHAR(150) NULL
) DEFAULT CHARSET=utf8mb4;
CREATE TABLE IF NOT EXISTS gstpr_calidad_material_base (
  id_material_base INT NOT NULL AUTO_INCREMENT PRIMARY KEY, material_base VARCHAR(150) NULL
) DEFAULT CHARSET=utf8mb4;
CREATE TABLE IF NOT EXISTS gstpr_iso_informe (
  id_informe INT NOT NULL AUTO_INCREMENT PRIMARY KEY, informe VARCHAR(250) NULL, id_remesa INT NULL, id_laboratorio INT NULL,
  fecha DATE NULL, id_carpeta INT NULL, documento INT NULL, asunto INT NULL, obra_generica INT NULL, id_upload INT NULL
) DEFAULT CHARSET=utf8mb4;
CREATE TABLE IF NOT EXISTS gstpr_ubicacion_carpetas (
  id_carpeta INT NOT NULL AUTO_INCREMENT PRIMARY KEY, carpeta VARCHAR(150) NULL, id_obra_generica INT NULL, id_asunto INT NULL,
  fecha DATE NULL, completa TINYINT NULL DEFAULT 0
) DEFAULT CHARSET=utf8mb4;

-- organisation chart and notices
CREATE TABLE IF NOT EXISTS gstpr_departamentos (
  id_departamento INT NOT NULL PRIMARY KEY, departamento VARCHAR(100) NULL
) DEFAULT CHARSET=utf8mb4;
INSERT IGNORE INTO gstpr_departamentos (id_departamento, departamento) VALUES (1,'Producción'),(2,'Calidad');
CREATE TABLE IF NOT EXISTS gstpr_cargos (
  id_cargos INT NOT NULL AUTO_INCREMENT PRIMARY KEY, cargo VARCHAR(100) NULL, orden INT NULL, id_departamento INT NULL
) DEFAULT CHARSET=utf8mb4;
CREATE TABLE IF NOT EXISTS gstpr_eventos_a_comunicar (
  id_eventos INT NOT NULL AUTO_INCREMENT PRIMARY KEY, eventos VARCHAR(150) NULL
) DEFAULT CHARSET=utf8mb4;
CREATE TABLE IF NOT EXISTS gstpr_config_organigrama (
  id_config INT NOT NULL AUTO_INCREMENT PRIMARY KEY, cod_empleado INT NULL, id_cargo INT NULL, superior INT NULL, id_asunto INT NULL,
  id_departamento INT NULL, empleado_creacion INT NULL, fecha_creacion DATETIME NULL, empleado_modifica INT NULL, fecha_modifica DATETIME NULL
) DEFAULT CHARSET=utf8mb4;
CREATE TABLE IF NOT EXISTS gstpr_config_evento_organigrama (
  id_evento_organigrama INT NOT NULL AUTO_INCREMENT PRIMARY KEY, id_config INT NULL, id_eventos INT NULL, comunicar TINYINT NULL
) DEFAULT CHARSET=utf8mb4;
CREATE TABLE IF NOT EXISTS gstpr_config_asignar_isometrico (
  id_asignar_iso INT NOT NULL AUTO_INCREMENT PRIMARY KEY, id_isometrico INT NULL, cod_empleado INT NULL, id_departamento INT NULL,
  empleado_crear INT NULL, fecha_crear DATETIME NULL, empleado_modificar INT NULL, fecha_modificar DATETIME NULL
) DEFAULT CHARSET=utf8mb4;
CREATE TABLE IF NOT EXISTS gstpr_config_asignar_circuito (
  id_asignar_circuito INT NOT NULL AUTO_INCREMENT PRIMARY KEY, id_circuito INT NULL, cod_empleado INT NULL, id_departamento INT NULL,
  empleado_crear INT NULL, fecha_crear DATETIME NULL, empleado_modificar INT NULL, fecha_modificar DATETIME NULL
) DEFAULT CHARSET=utf8mb4;
ALTER TABLE gstpr_config_asignar_isometrico CHANGE COLUMN IF EXISTS id_config_asignar_isometrico id_asignar_iso INT NOT NULL AUTO_INCREMENT,
  ADD COLUMN IF NOT EXISTS cod_empleado INT NULL, ADD COLUMN IF NOT EXISTS id_departamento INT NULL, ADD COLUMN IF NOT EXISTS empleado_crear INT NULL,
  ADD COLUMN IF NOT EXISTS fecha_crear DATETIME NULL, ADD COLUMN IF NOT EXISTS empleado_modificar INT NULL, ADD COLUMN IF NOT EXISTS fecha_modificar DATETIME NULL;
ALTER TABLE gstpr_config_asignar_circuito CHANGE COLUMN IF EXISTS id_config_asignar_circuito id_asignar_circuito INT NOT NULL AUTO_INCREMENT,
  ADD COLUMN IF NOT EXISTS cod_empleado INT NULL, ADD COLUMN IF NOT EXISTS id_departamento INT NULL, ADD COLUMN IF NOT EXISTS empleado_crear INT NULL,
  ADD COLUMN IF NOT EXISTS fecha_crear DATETIME NULL, ADD COLUMN IF NOT EXISTS empleado_modificar INT NULL, ADD COLUMN IF NOT EXISTS fecha_modificar DATETIME NULL;

-- material lists
CREATE TABLE IF NOT EXISTS gstpr_prod_list_listademateriales (
  id_lista_mat INT NOT NULL AUTO_INCREMENT PRIMARY KEY, lista_materiales VARCHAR(250) NULL, id_usuario INT NULL, fecha_limite DATE NULL,
  id_asunto INT NULL, fecha_creacion DATETIME NULL, id_isometrico INT NULL,
  f_modificar DATETIME NULL, e_modificar INT NULL, f_eliminar DATETIME NULL, e_eliminar INT NULL
) DEFAULT CHARSET=utf8mb4;
CREATE TABLE IF NOT EXISTS gstpr_prod_list_listademateriales_2_nivel (
  id_lista_materiales2 INT NOT NULL AUTO_INCREMENT PRIMARY KEY, lista_materiales2 VARCHAR(250) NULL, solvirel_cliente VARCHAR(50) NULL,
  id_lista_original INT NULL, id_proveeor VARCHAR(50) NULL, albaran VARCHAR(100) NULL, e_crear INT NULL, f_crear DATETIME NULL,
  f_modificar DATETIME NULL, e_modificar INT NULL, f_eliminar DATETIME NULL, e_eliminar INT NULL
) DEFAULT CHARSET=utf8mb4;
CREATE TABLE IF NOT EXISTS gstpr_prod_list_material_cliente (
  id_material INT NOT NULL AUTO_INCREMENT PRIMARY KEY, cod_material_cliente VARCHAR(150) NULL, descripcion VARCHAR(500) NULL, cliente INT NULL,
  id_material_solvirel INT NULL, id_tipo_union INT NULL, id_diametro INT NULL, id_diametro_menor INT NULL, id_schedule INT NULL,
  id_rating INT NULL, id_tipo_material INT NULL, id_usuario INT NULL, fecha DATETIME NULL, id_unidad_medida VARCHAR(20) NULL,
  tipo_pieza VARCHAR(20) NULL, Estandar DECIMAL(12,3) NULL,
  f_modificar DATETIME NULL, e_modificar INT NULL, f_eliminar DATETIME NULL, e_eliminar INT NULL
) DEFAULT CHARSET=utf8mb4;
CREATE TABLE IF NOT EXISTS gstpr_prod_list_elementosdelalista (
  id_elementos_lista INT NOT NULL AUTO_INCREMENT PRIMARY KEY, id_lista INT NULL, id_material INT NULL, cantidad DECIMAL(12,3) NULL,
  cantidad_recibida DECIMAL(12,3) NULL, fecha_limite DATE NULL, colada INT NULL, usuario INT NULL, fecha_creacion DATETIME NULL,
  usuario_modifica INT NULL, fecha_modifica DATETIME NULL
) DEFAULT CHARSET=utf8mb4;
CREATE TABLE IF NOT EXISTS gstpr_prod_list_estados (
  id_estado_list_material INT NOT NULL PRIMARY KEY, estado VARCHAR(50) NULL
) DEFAULT CHARSET=utf8mb4;
INSERT IGNORE INTO gstpr_prod_list_estados (id_estado_list_material, estado) VALUES (1,'Solicitado'),(2,'Previsión'),(3,'Reclamado'),(4,'Recepcionado');
CREATE TABLE IF NOT EXISTS gstpr_prod_list_estadoselementos (
  id_estado_elemento INT NOT NULL AUTO_INCREMENT PRIMARY KEY, id_elemento INT NULL, id_estado INT NULL, fecha DATE NULL, usuario INT NULL,
  cantidad DECIMAL(12,3) NULL, fecha_fin_estado DATE NULL, usuario_fin_estado INT NULL, ubicacion_delegacion INT NULL,
  ubicacion_lugar VARCHAR(100) NULL, ubicacion_eje_x VARCHAR(20) NULL, ubicacion_eje_y VARCHAR(20) NULL, ubicacion_eje_z VARCHAR(20) NULL
) DEFAULT CHARSET=utf8mb4;
CREATE TABLE IF NOT EXISTS gstpr_prod_list_despiece (
  id_despiece INT NOT NULL AUTO_INCREMENT PRIMARY KEY, id_elementos_lista INT NULL, cantidad DECIMAL(12,3) NULL, largo DECIMAL(12,3) NULL,
  pz_resto DECIMAL(12,3) NULL, pz_enteras DECIMAL(12,3) NULL, origen INT NULL, id_resto INT NULL, usuario INT NULL, fecha_alta DATETIME NULL,
  pasa_a_despiece TINYINT NULL
) DEFAULT CHARSET=utf8mb4;
CREATE TABLE IF NOT EXISTS gstpr_prod_list_asignacionmateriales (
  id_asignacion INT NOT NULL AUTO_INCREMENT PRIMARY KEY, id_union INT NULL, id_material1 INT NULL, id_material2 INT NULL, id_usuario INT NULL, fecha DATETIME NULL
) DEFAULT CHARSET=utf8mb4;
CREATE TABLE IF NOT EXISTS gstpr_prod_subc_albaranes (
  id_albaran INT NOT NULL AUTO_INCREMENT PRIMARY KEY, id_asunto INT NULL, id_subcontratista VARCHAR(50) NULL
) DEFAULT CHARSET=utf8mb4;

-- supports: engineering catalogue and project supports
CREATE TABLE IF NOT EXISTS gstpr_iso_ing_ingenierias (
  id_ingenieria INT NOT NULL AUTO_INCREMENT PRIMARY KEY, ingenieria VARCHAR(150) NULL
) DEFAULT CHARSET=utf8mb4;
CREATE TABLE IF NOT EXISTS gstpr_iso_ing_standar_ingenieria (
  id_standar_ingenieria INT NOT NULL AUTO_INCREMENT PRIMARY KEY, nombre VARCHAR(150) NULL, id_ingenieria INT NULL
) DEFAULT CHARSET=utf8mb4;
CREATE TABLE IF NOT EXISTS gstpr_iso_ing_clases_standar_ing (
  id_clases_standar_soportes INT NOT NULL AUTO_INCREMENT PRIMARY KEY, clase VARCHAR(150) NULL, id_standar INT NULL
) DEFAULT CHARSET=utf8mb4;
CREATE TABLE IF NOT EXISTS gstpr_iso_ing_revision_standar_ing (
  id_revision_standar_ing INT NOT NULL AUTO_INCREMENT PRIMARY KEY, id_standar INT NULL, orden INT NULL
) DEFAULT CHARSET=utf8mb4;
CREATE TABLE IF NOT EXISTS gstpr_iso_ing_soportes_standar (
  id_soporte_ingenieria INT NOT NULL AUTO_INCREMENT PRIMARY KEY, nombre_soporte VARCHAR(150) NULL, indice_soporte VARCHAR(50) NULL,
  id_clase INT NULL, ejemplo_lectura VARCHAR(150) NULL, id_revision INT NULL, imagen INT NULL, id_upload INT NULL, id_soporte INT NULL,
  usuario_creacion INT NULL, fecha_creacion DATETIME NULL
) DEFAULT CHARSET=utf8mb4;
CREATE TABLE IF NOT EXISTS gstpr_iso_ing_variante_soportes (
  id_variante_soporte INT NOT NULL AUTO_INCREMENT PRIMARY KEY, id_soporte INT NULL, nombre VARCHAR(150) NULL, id_revision INT NULL,
  usuario_creacion INT NULL, fecha_creacion DATETIME NULL
) DEFAULT CHARSET=utf8mb4;
CREATE TABLE IF NOT EXISTS gstpr_iso_ing_tipos_elementos_soportes (
  id_tipo_elemento INT NOT NULL AUTO_INCREMENT PRIMARY KEY, tipo_elemento VARCHAR(150) NULL, imagen INT NULL
) DEFAULT CHARSET=utf8mb4;
CREATE TABLE IF NOT EXISTS gstpr_iso_ing_variables_elementos_soporte (
  id_variable INT NOT NULL AUTO_INCREMENT PRIMARY KEY, nombre_variable VARCHAR(20) NULL, id_tipo_elemento INT NULL
) DEFAULT CHARSET=utf8mb4;
CREATE TABLE IF NOT EXISTS gstpr_iso_ing_prontuario (
  id_prontuario INT NOT NULL AUTO_INCREMENT PRIMARY KEY, definicion VARCHAR(150) NULL, elemento INT NULL, peso_G_Kg_m DECIMAL(12,4) NULL
) DEFAULT CHARSET=utf8mb4;
CREATE TABLE IF NOT EXISTS gstpr_iso_ing_elementos_soporte (
  id_elemento_soporte INT NOT NULL AUTO_INCREMENT PRIMARY KEY, id_soporte_standart INT NULL, id_variante INT NULL, id_tipo_elemento INT NULL,
  unidades DECIMAL(12,3) NULL, empleado_crea INT NULL, fecha_crea DATETIME NULL
) DEFAULT CHARSET=utf8mb4;
CREATE TABLE IF NOT EXISTS gstpr_iso_ing_diametros_aplicacion (
  id_diametro_aplicacion INT NOT NULL AUTO_INCREMENT PRIMARY KEY, id_soporte INT NULL, id_variante INT NULL, id_diametro INT NULL,
  empleado_crea INT NULL, fecha_crea DATETIME NULL
) DEFAULT CHARSET=utf8mb4;
CREATE TABLE IF NOT EXISTS gstpr_iso_ing_dimensiones_elementos_soportes (
  id_dimensiones INT NOT NULL AUTO_INCREMENT PRIMARY KEY, id_soporte INT NULL, id_variante INT NULL, id_elemento INT NULL,
  id_diametro_ppal INT NULL, id_elemento_soporte INT NULL, id_prontuario INT NULL, id_revision_soporte INT NULL, inicio_revision DATE NULL,
  empleado_crear INT NULL, fecha_crear DATETIME NULL, L DECIMAL(12,2) NULL, H DECIMAL(12,2) NULL, A DECIMAL(12,2) NULL,
  B DECIMAL(12,2) NULL, e DECIMAL(12,2) NULL, alfa DECIMAL(12,2) NULL, beta DECIMAL(12,2) NULL
) DEFAULT CHARSET=utf8mb4;
CREATE TABLE IF NOT EXISTS gstpr_iso_sop_soportes_proyecto (
  id_soporte INT NOT NULL AUTO_INCREMENT PRIMARY KEY, nombre VARCHAR(150) NULL, id_isometrico INT NULL, id_codigo_union INT NULL,
  id_diametro_ppal INT NULL, peso DECIMAL(12,3) NULL, revision_del_soporte INT NULL, id_soporte_standart INT NULL, id_variante INT NULL,
  id_delegacion INT NULL, id_origen INT NULL, usuario_creacion INT NULL, fecha_creacion DATETIME NULL, usuario_elimina INT NULL,
  fecha_elimina DATETIME NULL
) DEFAULT CHARSET=utf8mb4;
CREATE TABLE IF NOT EXISTS gstpr_iso_sop_datos_soportes_proyecto (
  id_dato INT NOT NULL AUTO_INCREMENT PRIMARY KEY, id_soporte_proyecto INT NULL, id_elemento INT NULL, id_prontuario INT NULL,
  id_variable INT NULL, valor_variable DECIMAL(12,3) NULL, unidades DECIMAL(12,3) NULL, peso DECIMAL(12,3) NULL,
  usuario_creacion INT NULL, fecha_creacion DATETIME NULL
) DEFAULT CHARSET=utf8mb4;
-- the dates are written and read back as 'yyyy-MM-dd' text (split on '-')
CREATE TABLE IF NOT EXISTS gstpr_iso_sop_orden_fabricacion (
  id_orden_fabricacion_soportes INT NOT NULL AUTO_INCREMENT PRIMARY KEY, id_soporte INT NULL, id_soldador INT NULL, id_tubero INT NULL,
  fecha_fabricacion_programada VARCHAR(10) NULL, fecha_fabricacion_real VARCHAR(10) NULL, insp_visual VARCHAR(10) NULL,
  liquidos VARCHAR(10) NULL, informe_visual VARCHAR(50) NULL, informe_liquidos VARCHAR(50) NULL, facturable VARCHAR(30) NULL,
  usuario_creacion INT NULL, fecha_creacion DATETIME NULL, usuario_modifica INT NULL, fecha_modifica DATETIME NULL,
  fecha_cancelacion_fabricacion DATETIME NULL
) DEFAULT CHARSET=utf8mb4;
-- columns this area needs in tables another area may have created first
ALTER TABLE historico_contratos ADD COLUMN IF NOT EXISTS cod_empleado INT NOT NULL;
ALTER TABLE historico_contratos ADD COLUMN IF NOT EXISTS f_alta DATE NULL;
ALTER TABLE historico_contratos ADD COLUMN IF NOT EXISTS f_baja DATE NULL;
ALTER TABLE delegaciones ADD COLUMN IF NOT EXISTS delegacion VARCHAR(150) NULL;
ALTER TABLE delegaciones ADD COLUMN IF NOT EXISTS cod_tipo VARCHAR(50) NULL;
ALTER TABLE delegaciones ADD COLUMN IF NOT EXISTS id_empresa INT NULL;
ALTER TABLE uploads ADD COLUMN IF NOT EXISTS nombre_fichero VARCHAR(500) NULL;
ALTER TABLE uploads ADD COLUMN IF NOT EXISTS extension VARCHAR(20) NULL;
ALTER TABLE uploads ADD COLUMN IF NOT EXISTS id_estado INT NULL;
ALTER TABLE uploads ADD COLUMN IF NOT EXISTS id_empleado_upload INT NULL;
ALTER TABLE uploads ADD COLUMN IF NOT EXISTS id_tipo_fichero INT NULL;
ALTER TABLE uploads ADD COLUMN IF NOT EXISTS fh_upload DATETIME NULL;
ALTER TABLE gstpr_prod_obra_generica ADD COLUMN IF NOT EXISTS obra_generica VARCHAR(200) NULL;
ALTER TABLE gstpr_iso_isometricos ADD COLUMN IF NOT EXISTS cod_isometrico VARCHAR(250) NULL;
ALTER TABLE gstpr_iso_isometricos ADD COLUMN IF NOT EXISTS id_diametro INT NULL;
ALTER TABLE gstpr_iso_isometricos ADD COLUMN IF NOT EXISTS id_system INT NULL;
ALTER TABLE gstpr_iso_isometricos ADD COLUMN IF NOT EXISTS id_unidad INT NULL;
ALTER TABLE gstpr_iso_isometricos ADD COLUMN IF NOT EXISTS id_modulo INT NULL;
ALTER TABLE gstpr_iso_isometricos ADD COLUMN IF NOT EXISTS id_linea INT NULL;
ALTER TABLE gstpr_iso_isometricos ADD COLUMN IF NOT EXISTS id_hoja INT NULL;
ALTER TABLE gstpr_iso_isometricos ADD COLUMN IF NOT EXISTS id_categoria INT NULL;
ALTER TABLE gstpr_iso_isometricos ADD COLUMN IF NOT EXISTS id_servicio INT NULL;
ALTER TABLE gstpr_iso_isometricos ADD COLUMN IF NOT EXISTS id_especificacion INT NULL;
ALTER TABLE gstpr_iso_isometricos ADD COLUMN IF NOT EXISTS id_material INT NULL;
ALTER TABLE gstpr_iso_isometricos ADD COLUMN IF NOT EXISTS id_empleado INT NULL;
ALTER TABLE gstpr_iso_isometricos ADD COLUMN IF NOT EXISTS fecha_creacion DATE NULL;
ALTER TABLE gstpr_iso_isometricos ADD COLUMN IF NOT EXISTS id_asunto INT NULL;
ALTER TABLE gstpr_iso_isometricos ADD COLUMN IF NOT EXISTS id_obra_generica INT NULL;
ALTER TABLE gstpr_iso_isometricos ADD COLUMN IF NOT EXISTS fecha_eliminar DATE NULL;
ALTER TABLE gstpr_iso_isometricos ADD COLUMN IF NOT EXISTS id_empleado_eliminar INT NULL;
ALTER TABLE gstpr_iso_revision ADD COLUMN IF NOT EXISTS id_isometrico INT NULL;
ALTER TABLE gstpr_iso_revision ADD COLUMN IF NOT EXISTS revision INT NULL;
ALTER TABLE gstpr_iso_revision ADD COLUMN IF NOT EXISTS fecha_revision DATE NULL;
ALTER TABLE gstpr_iso_revision ADD COLUMN IF NOT EXISTS observaciones TEXT NULL;
ALTER TABLE gstpr_iso_system ADD COLUMN IF NOT EXISTS system VARCHAR(150) NULL;
ALTER TABLE gstpr_iso_system ADD COLUMN IF NOT EXISTS id_asunto INT NULL;
ALTER TABLE gstpr_iso_system ADD COLUMN IF NOT EXISTS cliente INT NULL;
ALTER TABLE gstpr_iso_system ADD COLUMN IF NOT EXISTS centro INT NULL;
ALTER TABLE gstpr_iso_unidad ADD COLUMN IF NOT EXISTS unidad VARCHAR(150) NULL;
ALTER TABLE gstpr_iso_unidad ADD COLUMN IF NOT EXISTS id_asunto INT NULL;
ALTER TABLE gstpr_iso_unidad ADD COLUMN IF NOT EXISTS cliente INT NULL;
ALTER TABLE gstpr_iso_unidad ADD COLUMN IF NOT EXISTS centro INT NULL;
ALTER TABLE gstpr_iso_modulo ADD COLUMN IF NOT EXISTS modulo VARCHAR(150) NULL;
ALTER TABLE gstpr_iso_modulo ADD COLUMN IF NOT EXISTS id_asunto INT NULL;
ALTER TABLE gstpr_iso_modulo ADD COLUMN IF NOT EXISTS cliente INT NULL;
ALTER TABLE gstpr_iso_modulo ADD COLUMN IF NOT EXISTS centro INT NULL;
ALTER TABLE gstpr_iso_modulo ADD COLUMN IF NOT EXISTS id_isometrico INT NULL;
ALTER TABLE gstpr_iso_linea ADD COLUMN IF NOT EXISTS linea VARCHAR(150) NULL;
ALTER TABLE gstpr_iso_linea ADD COLUMN IF NOT EXISTS id_asunto INT NULL;
ALTER TABLE gstpr_iso_linea ADD COLUMN IF NOT EXISTS cliente INT NULL;
ALTER TABLE gstpr_iso_linea ADD COLUMN IF NOT EXISTS centro INT NULL;
ALTER TABLE gstpr_iso_linea ADD COLUMN IF NOT EXISTS asunto INT NULL;
ALTER TABLE gstpr_iso_hoja ADD COLUMN IF NOT EXISTS hoja VARCHAR(50) NULL;
ALTER TABLE gstpr_iso_hoja ADD COLUMN IF NOT EXISTS id_asunto INT NULL;
ALTER TABLE gstpr_iso_hoja ADD COLUMN IF NOT EXISTS obra_generica INT NULL;
ALTER TABLE gstpr_iso_categoria ADD COLUMN IF NOT EXISTS categoria VARCHAR(150) NULL;
ALTER TABLE gstpr_iso_servicio ADD COLUMN IF NOT EXISTS servicio VARCHAR(150) NULL;
ALTER TABLE gstpr_iso_especificacion ADD COLUMN IF NOT EXISTS especificacion VARCHAR(150) NULL;
ALTER TABLE gstpr_iso_materiales_end ADD COLUMN IF NOT EXISTS materiales_end VARCHAR(50) NULL;
ALTER TABLE gstpr_iso_material ADD COLUMN IF NOT EXISTS material VARCHAR(150) NULL;
ALTER TABLE gstpr_iso_material ADD COLUMN IF NOT EXISTS id_material_end INT NULL;
ALTER TABLE gstpr_iso_diametros ADD COLUMN IF NOT EXISTS diametro_pulgadas VARCHAR(20) NULL;
ALTER TABLE gstpr_iso_diametros ADD COLUMN IF NOT EXISTS diametro_centesimal DECIMAL(10,3) NULL;
ALTER TABLE gstpr_iso_diametros ADD COLUMN IF NOT EXISTS placas INT NULL;
ALTER TABLE gstpr_iso_rating ADD COLUMN IF NOT EXISTS rating VARCHAR(50) NULL;
ALTER TABLE gstpr_iso_schedule ADD COLUMN IF NOT EXISTS `schedule` VARCHAR(50) NULL;
ALTER TABLE gstpr_iso_tipo_union ADD COLUMN IF NOT EXISTS tipo_union VARCHAR(50) NULL;
ALTER TABLE gstpr_iso_zonas_trabajo ADD COLUMN IF NOT EXISTS zona_trabajo VARCHAR(10) NULL;
ALTER TABLE gstpr_iso_spool ADD COLUMN IF NOT EXISTS spool VARCHAR(150) NULL;
ALTER TABLE gstpr_iso_spool ADD COLUMN IF NOT EXISTS id_isometrico INT NULL;
ALTER TABLE gstpr_iso_spool ADD COLUMN IF NOT EXISTS fecha_trameado DATE NULL;
ALTER TABLE gstpr_iso_spool ADD COLUMN IF NOT EXISTS empleado_tramear INT NULL;
ALTER TABLE gstpr_iso_spool ADD COLUMN IF NOT EXISTS responsable_ejecucion INT NULL;
ALTER TABLE gstpr_iso_spool ADD COLUMN IF NOT EXISTS id_usuario_crear INT NULL;
ALTER TABLE gstpr_iso_spool ADD COLUMN IF NOT EXISTS fecha_crear DATE NULL;
ALTER TABLE gstpr_iso_union ADD COLUMN IF NOT EXISTS cod_union VARCHAR(100) NULL;
ALTER TABLE gstpr_iso_union ADD COLUMN IF NOT EXISTS id_isometrico INT NULL;
ALTER TABLE gstpr_iso_union ADD COLUMN IF NOT EXISTS id_diametro INT NULL;
ALTER TABLE gstpr_iso_union ADD COLUMN IF NOT EXISTS id_tipo_union INT NULL;
ALTER TABLE gstpr_iso_union ADD COLUMN IF NOT EXISTS id_zona_trabajo INT NULL;
ALTER TABLE gstpr_iso_union ADD COLUMN IF NOT EXISTS id_schedule INT NULL;
ALTER TABLE gstpr_iso_union ADD COLUMN IF NOT EXISTS id_rating INT NULL;
ALTER TABLE gstpr_iso_union ADD COLUMN IF NOT EXISTS id_material INT NULL;
ALTER TABLE gstpr_iso_union ADD COLUMN IF NOT EXISTS id_circuito INT NULL;
ALTER TABLE gstpr_iso_union ADD COLUMN IF NOT EXISTS spool INT NULL;
ALTER TABLE gstpr_iso_union ADD COLUMN IF NOT EXISTS pulgadas_equivalentes DECIMAL(12,3) NULL;
ALTER TABLE gstpr_iso_union ADD COLUMN IF NOT EXISTS fecha_creacion DATE NULL;
ALTER TABLE gstpr_iso_union ADD COLUMN IF NOT EXISTS id_revision_creacion INT NULL;
ALTER TABLE gstpr_iso_union ADD COLUMN IF NOT EXISTS colada1 INT NULL;
ALTER TABLE gstpr_iso_union ADD COLUMN IF NOT EXISTS colada2 INT NULL;
ALTER TABLE gstpr_iso_union ADD COLUMN IF NOT EXISTS agrupacion_01 INT NULL;
ALTER TABLE gstpr_iso_union ADD COLUMN IF NOT EXISTS agrupacion_02 INT NULL;
ALTER TABLE gstpr_iso_union ADD COLUMN IF NOT EXISTS observaciones TEXT NULL;
ALTER TABLE gstpr_iso_union ADD COLUMN IF NOT EXISTS fecha_eliminar DATE NULL;
ALTER TABLE gstpr_iso_union ADD COLUMN IF NOT EXISTS id_empleado_eliminar INT NULL;
ALTER TABLE gstpr_iso_union ADD COLUMN IF NOT EXISTS id_revision_eliminacion INT NULL;
ALTER TABLE gstpr_iso_union ADD COLUMN IF NOT EXISTS fecha_anula DATE NULL;
ALTER TABLE gstpr_iso_produccion ADD COLUMN IF NOT EXISTS id_union INT NULL;
ALTER TABLE gstpr_iso_produccion ADD COLUMN IF NOT EXISTS id_cod_repeticion INT NULL;
ALTER TABLE gstpr_iso_produccion ADD COLUMN IF NOT EXISTS armado1 INT NULL;
ALTER TABLE gstpr_iso_produccion ADD COLUMN IF NOT EXISTS armado2 INT NULL;
ALTER TABLE gstpr_iso_produccion ADD COLUMN IF NOT EXISTS soldado1 INT NULL;
ALTER TABLE gstpr_iso_produccion ADD COLUMN IF NOT EXISTS soldado2 INT NULL;
ALTER TABLE gstpr_iso_produccion ADD COLUMN IF NOT EXISTS fecha_armado DATE NULL;
ALTER TABLE gstpr_iso_produccion ADD COLUMN IF NOT EXISTS fecha_soldado DATE NULL;
ALTER TABLE gstpr_iso_produccion ADD COLUMN IF NOT EXISTS material_aporte INT NULL;
ALTER TABLE gstpr_iso_produccion ADD COLUMN IF NOT EXISTS id_wps INT NULL;
ALTER TABLE gstpr_iso_produccion ADD COLUMN IF NOT EXISTS lastmodified TIMESTAMP NOT NULL DEFAULT CURRENT_TIMESTAMP ON UPDATE CURRENT_TIMESTAMP;
ALTER TABLE gstpr_iso_codigo_repeticion ADD COLUMN IF NOT EXISTS cod_repeticion VARCHAR(10) NULL;
ALTER TABLE gstpr_iso_repeticion_ensayos ADD COLUMN IF NOT EXISTS id_union INT NULL;
ALTER TABLE gstpr_iso_repeticion_ensayos ADD COLUMN IF NOT EXISTS fecha DATE NULL;
ALTER TABLE gstpr_iso_repeticion_ensayos ADD COLUMN IF NOT EXISTS id_informe INT NULL;
ALTER TABLE gstpr_iso_repeticion_ensayos ADD COLUMN IF NOT EXISTS cod_repeticion INT NULL;
ALTER TABLE gstpr_iso_repeticion_ensayos ADD COLUMN IF NOT EXISTS cod_repeticion_siguiente INT NULL;
ALTER TABLE gstpr_calidad_coeficientes_equivalentes ADD COLUMN IF NOT EXISTS id_tipo_union INT NULL;
ALTER TABLE gstpr_calidad_coeficientes_equivalentes ADD COLUMN IF NOT EXISTS id_diametro INT NULL;
ALTER TABLE gstpr_calidad_coeficientes_equivalentes ADD COLUMN IF NOT EXISTS id_sch INT NULL;
ALTER TABLE gstpr_calidad_coeficientes_equivalentes ADD COLUMN IF NOT EXISTS id_rating INT NULL;
ALTER TABLE gstpr_calidad_coeficientes_equivalentes ADD COLUMN IF NOT EXISTS coeficiente DECIMAL(10,4) NULL;
ALTER TABLE gstpr_calidad_circuitos ADD COLUMN IF NOT EXISTS numero_circuito VARCHAR(100) NULL;
ALTER TABLE gstpr_calidad_circuitos ADD COLUMN IF NOT EXISTS presion VARCHAR(50) NULL;
ALTER TABLE gstpr_calidad_circuitos ADD COLUMN IF NOT EXISTS id_asunto INT NULL;
ALTER TABLE gstpr_calidad_circuitos ADD COLUMN IF NOT EXISTS id_obra_generica INT NULL;
ALTER TABLE gstpr_calidad_circuitos ADD COLUMN IF NOT EXISTS tipo_prueba INT NULL;
ALTER TABLE gstpr_calidad_circuitos ADD COLUMN IF NOT EXISTS fecha_limite DATE NULL;
ALTER TABLE gstpr_calidad_circuitos ADD COLUMN IF NOT EXISTS usuario INT NULL;
ALTER TABLE gstpr_calidad_circuitos ADD COLUMN IF NOT EXISTS fecha_crear DATE NULL;
ALTER TABLE gstpr_calidad_circuitos ADD COLUMN IF NOT EXISTS fecha_modif DATE NULL;
ALTER TABLE gstpr_calidad_circuitos ADD COLUMN IF NOT EXISTS agrupacion_01 INT NULL;
ALTER TABLE gstpr_calidad_circuitos ADD COLUMN IF NOT EXISTS agrupacion_02 INT NULL;
ALTER TABLE gstpr_calidad_circuitos ADD COLUMN IF NOT EXISTS prueba_realizada INT NULL;
ALTER TABLE gstpr_calidad_subcircuitos ADD COLUMN IF NOT EXISTS subcircuito VARCHAR(100) NULL;
ALTER TABLE gstpr_calidad_subcircuitos ADD COLUMN IF NOT EXISTS id_circuito INT NULL;
ALTER TABLE gstpr_calidad_laboratorios ADD COLUMN IF NOT EXISTS laboratorio VARCHAR(150) NULL;
ALTER TABLE gstpr_calidad_remesas ADD COLUMN IF NOT EXISTS remesa VARCHAR(200) NULL;
ALTER TABLE gstpr_calidad_remesas ADD COLUMN IF NOT EXISTS id_laboratorio INT NULL;
ALTER TABLE gstpr_calidad_remesas ADD COLUMN IF NOT EXISTS fecha_aviso DATE NULL;
ALTER TABLE gstpr_calidad_remesas ADD COLUMN IF NOT EXISTS fecha_ensayo DATE NULL;
ALTER TABLE gstpr_calidad_remesas ADD COLUMN IF NOT EXISTS id_usuario_modif INT NULL;
ALTER TABLE gstpr_calidad_remesas ADD COLUMN IF NOT EXISTS fecha_modificacion DATE NULL;
ALTER TABLE gstpr_calidad_remesas ADD COLUMN IF NOT EXISTS id_asunto INT NULL;
ALTER TABLE gstpr_calidad_remesas ADD COLUMN IF NOT EXISTS id_obra_generica INT NULL;
ALTER TABLE gstpr_calidad_tipos_ensayos ADD COLUMN IF NOT EXISTS nombre_ensayo VARCHAR(100) NULL;
ALTER TABLE gstpr_calidad_tipos_ensayos ADD COLUMN IF NOT EXISTS orden INT NULL;
ALTER TABLE gstpr_calidad_datos_remesa ADD COLUMN IF NOT EXISTS remesa INT NULL;
ALTER TABLE gstpr_calidad_datos_remesa ADD COLUMN IF NOT EXISTS id_isometrico INT NULL;
ALTER TABLE gstpr_calidad_datos_remesa ADD COLUMN IF NOT EXISTS id_union INT NULL;
ALTER TABLE gstpr_calidad_datos_remesa ADD COLUMN IF NOT EXISTS id_tipo_ensayo INT NULL;
ALTER TABLE gstpr_calidad_datos_remesa ADD COLUMN IF NOT EXISTS requerida CHAR(1) NULL;
ALTER TABLE gstpr_calidad_datos_remesa ADD COLUMN IF NOT EXISTS realizado TINYINT NULL;
ALTER TABLE gstpr_calidad_datos_remesa ADD COLUMN IF NOT EXISTS id_usuario_modif INT NULL;
ALTER TABLE gstpr_calidad_datos_remesa ADD COLUMN IF NOT EXISTS fecha_modificacion DATE NULL;
ALTER TABLE gstpr_calidad_datos_remesa ADD COLUMN IF NOT EXISTS fecha_eliminacion DATE NULL;
ALTER TABLE gstpr_calidad_datos_remesa ADD COLUMN IF NOT EXISTS id_usuario_eliminacion INT NULL;
ALTER TABLE gstpr_calidad_datos_remesa ADD COLUMN IF NOT EXISTS causa_no_repetir VARCHAR(500) NULL;
ALTER TABLE gstpr_calidad_datos_remesa ADD COLUMN IF NOT EXISTS id_cod_repeticion INT NULL;
ALTER TABLE gstpr_calidad_resultados_ensayos ADD COLUMN IF NOT EXISTS id_ensayo INT NULL;
ALTER TABLE gstpr_calidad_resultados_ensayos ADD COLUMN IF NOT EXISTS id_informe INT NULL;
ALTER TABLE gstpr_calidad_resultados_ensayos ADD COLUMN IF NOT EXISTS id_union INT NULL;
ALTER TABLE gstpr_calidad_resultados_ensayos ADD COLUMN IF NOT EXISTS Resultado INT NULL;
ALTER TABLE gstpr_calidad_resultados_ensayos ADD COLUMN IF NOT EXISTS sector VARCHAR(50) NULL;
ALTER TABLE gstpr_calidad_resultados_ensayos ADD COLUMN IF NOT EXISTS inicio INT NULL;
ALTER TABLE gstpr_calidad_resultados_ensayos ADD COLUMN IF NOT EXISTS fin INT NULL;
ALTER TABLE gstpr_calidad_resultados_ensayos ADD COLUMN IF NOT EXISTS placas INT NULL;
ALTER TABLE gstpr_calidad_resultados_ensayos ADD COLUMN IF NOT EXISTS liberado TINYINT NULL;
ALTER TABLE gstpr_calidad_resultados_ensayos ADD COLUMN IF NOT EXISTS id_linea_remesa INT NULL;
ALTER TABLE gstpr_calidad_resultados_ensayos ADD COLUMN IF NOT EXISTS id_revision_realizacion INT NULL;
ALTER TABLE gstpr_calidad_resultados_ensayos ADD COLUMN IF NOT EXISTS id_usuario_modif INT NULL;
ALTER TABLE gstpr_calidad_resultados_ensayos ADD COLUMN IF NOT EXISTS fecha_modificacion DATE NULL;
ALTER TABLE gstpr_calidad_porcentajes_end ADD COLUMN IF NOT EXISTS id_tipo_union INT NULL;
ALTER TABLE gstpr_calidad_porcentajes_end ADD COLUMN IF NOT EXISTS id_material_porcentaje_end INT NULL;
ALTER TABLE gstpr_calidad_porcentajes_end ADD COLUMN IF NOT EXISTS porcentaje INT NULL;
ALTER TABLE gstpr_calidad_porcentajes_end ADD COLUMN IF NOT EXISTS id_asunto INT NULL;
ALTER TABLE gstpr_calidad_porcentajes_end ADD COLUMN IF NOT EXISTS id_obra_generica INT NULL;
ALTER TABLE gstpr_calidad_porcentajes_end ADD COLUMN IF NOT EXISTS fecha_modificacion DATE NULL;
ALTER TABLE gstpr_calidad_porcentajes_end ADD COLUMN IF NOT EXISTS usuario_modificacion INT NULL;
ALTER TABLE gstpr_calidad_porcentajes_end ADD COLUMN IF NOT EXISTS id_tipoensayo INT NULL;
ALTER TABLE gstpr_calidad_coladas ADD COLUMN IF NOT EXISTS colada VARCHAR(150) NULL;
ALTER TABLE gstpr_calidad_coladas_asunto ADD COLUMN IF NOT EXISTS id_colada INT NULL;
ALTER TABLE gstpr_calidad_coladas_asunto ADD COLUMN IF NOT EXISTS id_asunto INT NULL;
ALTER TABLE gstpr_calidad_wps ADD COLUMN IF NOT EXISTS procedimiento VARCHAR(150) NULL;
ALTER TABLE gstpr_calidad_material_base ADD COLUMN IF NOT EXISTS material_base VARCHAR(150) NULL;
ALTER TABLE gstpr_iso_informe ADD COLUMN IF NOT EXISTS informe VARCHAR(250) NULL;
ALTER TABLE gstpr_iso_informe ADD COLUMN IF NOT EXISTS id_remesa INT NULL;
ALTER TABLE gstpr_iso_informe ADD COLUMN IF NOT EXISTS id_laboratorio INT NULL;
ALTER TABLE gstpr_iso_informe ADD COLUMN IF NOT EXISTS fecha DATE NULL;
ALTER TABLE gstpr_iso_informe ADD COLUMN IF NOT EXISTS id_carpeta INT NULL;
ALTER TABLE gstpr_iso_informe ADD COLUMN IF NOT EXISTS documento INT NULL;
ALTER TABLE gstpr_iso_informe ADD COLUMN IF NOT EXISTS asunto INT NULL;
ALTER TABLE gstpr_iso_informe ADD COLUMN IF NOT EXISTS obra_generica INT NULL;
ALTER TABLE gstpr_iso_informe ADD COLUMN IF NOT EXISTS id_upload INT NULL;
ALTER TABLE gstpr_ubicacion_carpetas ADD COLUMN IF NOT EXISTS carpeta VARCHAR(150) NULL;
ALTER TABLE gstpr_ubicacion_carpetas ADD COLUMN IF NOT EXISTS id_obra_generica INT NULL;
ALTER TABLE gstpr_ubicacion_carpetas ADD COLUMN IF NOT EXISTS id_asunto INT NULL;
ALTER TABLE gstpr_ubicacion_carpetas ADD COLUMN IF NOT EXISTS fecha DATE NULL;
ALTER TABLE gstpr_ubicacion_carpetas ADD COLUMN IF NOT EXISTS completa TINYINT NULL DEFAULT 0;
ALTER TABLE gstpr_prod_list_listademateriales ADD COLUMN IF NOT EXISTS lista_materiales VARCHAR(250) NULL;
ALTER TABLE gstpr_prod_list_listademateriales ADD COLUMN IF NOT EXISTS id_usuario INT NULL;
ALTER TABLE gstpr_prod_list_listademateriales ADD COLUMN IF NOT EXISTS fecha_limite DATE NULL;
ALTER TABLE gstpr_prod_list_listademateriales ADD COLUMN IF NOT EXISTS id_asunto INT NULL;
ALTER TABLE gstpr_prod_list_listademateriales ADD COLUMN IF NOT EXISTS fecha_creacion DATETIME NULL;
ALTER TABLE gstpr_prod_list_listademateriales ADD COLUMN IF NOT EXISTS id_isometrico INT NULL;
ALTER TABLE gstpr_prod_list_listademateriales ADD COLUMN IF NOT EXISTS f_modificar DATETIME NULL;
ALTER TABLE gstpr_prod_list_listademateriales ADD COLUMN IF NOT EXISTS e_modificar INT NULL;
ALTER TABLE gstpr_prod_list_listademateriales ADD COLUMN IF NOT EXISTS f_eliminar DATETIME NULL;
ALTER TABLE gstpr_prod_list_listademateriales ADD COLUMN IF NOT EXISTS e_eliminar INT NULL;
ALTER TABLE gstpr_prod_list_listademateriales_2_nivel ADD COLUMN IF NOT EXISTS lista_materiales2 VARCHAR(250) NULL;
ALTER TABLE gstpr_prod_list_listademateriales_2_nivel ADD COLUMN IF NOT EXISTS solvirel_cliente VARCHAR(50) NULL;
ALTER TABLE gstpr_prod_list_listademateriales_2_nivel ADD COLUMN IF NOT EXISTS id_lista_original INT NULL;
ALTER TABLE gstpr_prod_list_listademateriales_2_nivel ADD COLUMN IF NOT EXISTS id_proveeor VARCHAR(50) NULL;
ALTER TABLE gstpr_prod_list_listademateriales_2_nivel ADD COLUMN IF NOT EXISTS albaran VARCHAR(100) NULL;
ALTER TABLE gstpr_prod_list_listademateriales_2_nivel ADD COLUMN IF NOT EXISTS e_crear INT NULL;
ALTER TABLE gstpr_prod_list_listademateriales_2_nivel ADD COLUMN IF NOT EXISTS f_crear DATETIME NULL;
ALTER TABLE gstpr_prod_list_listademateriales_2_nivel ADD COLUMN IF NOT EXISTS f_modificar DATETIME NULL;
ALTER TABLE gstpr_prod_list_listademateriales_2_nivel ADD COLUMN IF NOT EXISTS e_modificar INT NULL;
ALTER TABLE gstpr_prod_list_listademateriales_2_nivel ADD COLUMN IF NOT EXISTS f_eliminar DATETIME NULL;
ALTER TABLE gstpr_prod_list_listademateriales_2_nivel ADD COLUMN IF NOT EXISTS e_eliminar INT NULL;
ALTER TABLE gstpr_prod_list_material_cliente ADD COLUMN IF NOT EXISTS cod_material_cliente VARCHAR(150) NULL;
ALTER TABLE gstpr_prod_list_material_cliente ADD COLUMN IF NOT EXISTS descripcion VARCHAR(500) NULL;
ALTER TABLE gstpr_prod_list_material_cliente ADD COLUMN IF NOT EXISTS cliente INT NULL;
ALTER TABLE gstpr_prod_list_material_cliente ADD COLUMN IF NOT EXISTS id_material_solvirel INT NULL;
ALTER TABLE gstpr_prod_list_material_cliente ADD COLUMN IF NOT EXISTS id_tipo_union INT NULL;
ALTER TABLE gstpr_prod_list_material_cliente ADD COLUMN IF NOT EXISTS id_diametro INT NULL;
ALTER TABLE gstpr_prod_list_material_cliente ADD COLUMN IF NOT EXISTS id_diametro_menor INT NULL;
ALTER TABLE gstpr_prod_list_material_cliente ADD COLUMN IF NOT EXISTS id_schedule INT NULL;
ALTER TABLE gstpr_prod_list_material_cliente ADD COLUMN IF NOT EXISTS id_rating INT NULL;
ALTER TABLE gstpr_prod_list_material_cliente ADD COLUMN IF NOT EXISTS id_tipo_material INT NULL;
ALTER TABLE gstpr_prod_list_material_cliente ADD COLUMN IF NOT EXISTS id_usuario INT NULL;
ALTER TABLE gstpr_prod_list_material_cliente ADD COLUMN IF NOT EXISTS fecha DATETIME NULL;
ALTER TABLE gstpr_prod_list_material_cliente ADD COLUMN IF NOT EXISTS id_unidad_medida VARCHAR(20) NULL;
ALTER TABLE gstpr_prod_list_material_cliente ADD COLUMN IF NOT EXISTS tipo_pieza VARCHAR(20) NULL;
ALTER TABLE gstpr_prod_list_material_cliente ADD COLUMN IF NOT EXISTS Estandar DECIMAL(12,3) NULL;
ALTER TABLE gstpr_prod_list_material_cliente ADD COLUMN IF NOT EXISTS f_modificar DATETIME NULL;
ALTER TABLE gstpr_prod_list_material_cliente ADD COLUMN IF NOT EXISTS e_modificar INT NULL;
ALTER TABLE gstpr_prod_list_material_cliente ADD COLUMN IF NOT EXISTS f_eliminar DATETIME NULL;
ALTER TABLE gstpr_prod_list_material_cliente ADD COLUMN IF NOT EXISTS e_eliminar INT NULL;
ALTER TABLE gstpr_prod_list_elementosdelalista ADD COLUMN IF NOT EXISTS id_lista INT NULL;
ALTER TABLE gstpr_prod_list_elementosdelalista ADD COLUMN IF NOT EXISTS id_material INT NULL;
ALTER TABLE gstpr_prod_list_elementosdelalista ADD COLUMN IF NOT EXISTS cantidad DECIMAL(12,3) NULL;
ALTER TABLE gstpr_prod_list_elementosdelalista ADD COLUMN IF NOT EXISTS cantidad_recibida DECIMAL(12,3) NULL;
ALTER TABLE gstpr_prod_list_elementosdelalista ADD COLUMN IF NOT EXISTS fecha_limite DATE NULL;
ALTER TABLE gstpr_prod_list_elementosdelalista ADD COLUMN IF NOT EXISTS colada INT NULL;
ALTER TABLE gstpr_prod_list_elementosdelalista ADD COLUMN IF NOT EXISTS usuario INT NULL;
ALTER TABLE gstpr_prod_list_elementosdelalista ADD COLUMN IF NOT EXISTS fecha_creacion DATETIME NULL;
ALTER TABLE gstpr_prod_list_elementosdelalista ADD COLUMN IF NOT EXISTS usuario_modifica INT NULL;
ALTER TABLE gstpr_prod_list_elementosdelalista ADD COLUMN IF NOT EXISTS fecha_modifica DATETIME NULL;
ALTER TABLE gstpr_prod_list_estados ADD COLUMN IF NOT EXISTS estado VARCHAR(50) NULL;
ALTER TABLE gstpr_prod_list_estadoselementos ADD COLUMN IF NOT EXISTS id_elemento INT NULL;
ALTER TABLE gstpr_prod_list_estadoselementos ADD COLUMN IF NOT EXISTS id_estado INT NULL;
ALTER TABLE gstpr_prod_list_estadoselementos ADD COLUMN IF NOT EXISTS fecha DATE NULL;
ALTER TABLE gstpr_prod_list_estadoselementos ADD COLUMN IF NOT EXISTS usuario INT NULL;
ALTER TABLE gstpr_prod_list_estadoselementos ADD COLUMN IF NOT EXISTS cantidad DECIMAL(12,3) NULL;
ALTER TABLE gstpr_prod_list_estadoselementos ADD COLUMN IF NOT EXISTS fecha_fin_estado DATE NULL;
ALTER TABLE gstpr_prod_list_estadoselementos ADD COLUMN IF NOT EXISTS usuario_fin_estado INT NULL;
ALTER TABLE gstpr_prod_list_estadoselementos ADD COLUMN IF NOT EXISTS ubicacion_delegacion INT NULL;
ALTER TABLE gstpr_prod_list_estadoselementos ADD COLUMN IF NOT EXISTS ubicacion_lugar VARCHAR(100) NULL;
ALTER TABLE gstpr_prod_list_estadoselementos ADD COLUMN IF NOT EXISTS ubicacion_eje_x VARCHAR(20) NULL;
ALTER TABLE gstpr_prod_list_estadoselementos ADD COLUMN IF NOT EXISTS ubicacion_eje_y VARCHAR(20) NULL;
ALTER TABLE gstpr_prod_list_estadoselementos ADD COLUMN IF NOT EXISTS ubicacion_eje_z VARCHAR(20) NULL;
ALTER TABLE gstpr_prod_list_despiece ADD COLUMN IF NOT EXISTS id_elementos_lista INT NULL;
ALTER TABLE gstpr_prod_list_despiece ADD COLUMN IF NOT EXISTS cantidad DECIMAL(12,3) NULL;
ALTER TABLE gstpr_prod_list_despiece ADD COLUMN IF NOT EXISTS largo DECIMAL(12,3) NULL;
ALTER TABLE gstpr_prod_list_despiece ADD COLUMN IF NOT EXISTS pz_resto DECIMAL(12,3) NULL;
ALTER TABLE gstpr_prod_list_despiece ADD COLUMN IF NOT EXISTS pz_enteras DECIMAL(12,3) NULL;
ALTER TABLE gstpr_prod_list_despiece ADD COLUMN IF NOT EXISTS origen INT NULL;
ALTER TABLE gstpr_prod_list_despiece ADD COLUMN IF NOT EXISTS id_resto INT NULL;
ALTER TABLE gstpr_prod_list_despiece ADD COLUMN IF NOT EXISTS usuario INT NULL;
ALTER TABLE gstpr_prod_list_despiece ADD COLUMN IF NOT EXISTS fecha_alta DATETIME NULL;
ALTER TABLE gstpr_prod_list_despiece ADD COLUMN IF NOT EXISTS pasa_a_despiece TINYINT NULL;
ALTER TABLE gstpr_prod_list_asignacionmateriales ADD COLUMN IF NOT EXISTS id_union INT NULL;
ALTER TABLE gstpr_prod_list_asignacionmateriales ADD COLUMN IF NOT EXISTS id_material1 INT NULL;
ALTER TABLE gstpr_prod_list_asignacionmateriales ADD COLUMN IF NOT EXISTS id_material2 INT NULL;
ALTER TABLE gstpr_prod_list_asignacionmateriales ADD COLUMN IF NOT EXISTS id_usuario INT NULL;
ALTER TABLE gstpr_prod_list_asignacionmateriales ADD COLUMN IF NOT EXISTS fecha DATETIME NULL;
ALTER TABLE gstpr_prod_subc_albaranes ADD COLUMN IF NOT EXISTS id_asunto INT NULL;
ALTER TABLE gstpr_prod_subc_albaranes ADD COLUMN IF NOT EXISTS id_subcontratista VARCHAR(50) NULL;

-- ==== not cliente, control materiales, check list ====
-- NOT_Cliente (work orders, forecast to end, valuations), ControlMateriales (material lists and supply states),
-- Check_List (checklists). Shared tables get the columns these forms use.
CREATE TABLE IF NOT EXISTS asuntos (
  id_asunto INT NOT NULL AUTO_INCREMENT PRIMARY KEY
) DEFAULT CHARSET=utf8mb4;
ALTER TABLE asuntos ADD COLUMN IF NOT EXISTS asunto VARCHAR(200) NULL;
ALTER TABLE asuntos ADD COLUMN IF NOT EXISTS id_delegacion_libro_asuntos INT NULL;

CREATE TABLE IF NOT EXISTS subasuntos (
  id_subasunto INT NOT NULL AUTO_INCREMENT PRIMARY KEY
) DEFAULT CHARSET=utf8mb4;
ALTER TABLE subasuntos ADD COLUMN IF NOT EXISTS id_asunto INT NULL;
ALTER TABLE subasuntos ADD COLUMN IF NOT EXISTS subasunto VARCHAR(50) NULL;
ALTER TABLE subasuntos ADD COLUMN IF NOT EXISTS nombre_subasunto VARCHAR(200) NULL;

CREATE TABLE IF NOT EXISTS delegaciones (
  id_delegacion INT NOT NULL AUTO_INCREMENT PRIMARY KEY
) DEFAULT CHARSET=utf8mb4;
ALTER TABLE delegaciones ADD COLUMN IF NOT EXISTS delegacion VARCHAR(100) NULL;
ALTER TABLE delegaciones ADD COLUMN IF NOT EXISTS id_empresa INT NULL;

-- NOT_Cliente
CREATE TABLE IF NOT EXISTS gstpr_prod_contrato_cliente (
  id_contrato_cliente INT NOT NULL AUTO_INCREMENT PRIMARY KEY
) DEFAULT CHARSET=utf8mb4;
ALTER TABLE gstpr_prod_contrato_cliente ADD COLUMN IF NOT EXISTS id_asunto INT NULL;
ALTER TABLE gstpr_prod_contrato_cliente ADD COLUMN IF NOT EXISTS id_cliente INT NULL;
ALTER TABLE gstpr_prod_contrato_cliente ADD COLUMN IF NOT EXISTS contrato VARCHAR(100) NULL;
ALTER TABLE gstpr_prod_contrato_cliente ADD COLUMN IF NOT EXISTS obra_generica INT NULL;
ALTER TABLE gstpr_prod_contrato_cliente ADD COLUMN IF NOT EXISTS id_tipo_not INT NULL;
ALTER TABLE gstpr_prod_contrato_cliente ADD COLUMN IF NOT EXISTS id_clasificacion_solvirel INT NULL;

CREATE TABLE IF NOT EXISTS gstpr_prod_not (
  id_not INT NOT NULL AUTO_INCREMENT PRIMARY KEY
) DEFAULT CHARSET=utf8mb4;
ALTER TABLE gstpr_prod_not ADD COLUMN IF NOT EXISTS n_ot VARCHAR(50) NULL;
ALTER TABLE gstpr_prod_not ADD COLUMN IF NOT EXISTS orden INT NULL;
ALTER TABLE gstpr_prod_not ADD COLUMN IF NOT EXISTS not_nueva VARCHAR(60) NULL;
ALTER TABLE gstpr_prod_not ADD COLUMN IF NOT EXISTS fecha DATE NULL;
ALTER TABLE gstpr_prod_not ADD COLUMN IF NOT EXISTS fecha_fin DATE NULL;
ALTER TABLE gstpr_prod_not ADD COLUMN IF NOT EXISTS tag VARCHAR(200) NULL;
ALTER TABLE gstpr_prod_not ADD COLUMN IF NOT EXISTS id_asunto INT NULL;
ALTER TABLE gstpr_prod_not ADD COLUMN IF NOT EXISTS contrato VARCHAR(100) NULL;
ALTER TABLE gstpr_prod_not ADD COLUMN IF NOT EXISTS id_supervisor INT NULL;
ALTER TABLE gstpr_prod_not ADD COLUMN IF NOT EXISTS clasificacion_solvirel INT NULL;
ALTER TABLE gstpr_prod_not ADD COLUMN IF NOT EXISTS id_subasunto INT NULL;
ALTER TABLE gstpr_prod_not ADD COLUMN IF NOT EXISTS id_proyecto INT NULL;
ALTER TABLE gstpr_prod_not ADD COLUMN IF NOT EXISTS descripcion TEXT NULL;
ALTER TABLE gstpr_prod_not ADD COLUMN IF NOT EXISTS descripcion_trabajos TEXT NULL;
ALTER TABLE gstpr_prod_not ADD COLUMN IF NOT EXISTS tipo_actividad INT NULL;
ALTER TABLE gstpr_prod_not ADD COLUMN IF NOT EXISTS vario VARCHAR(200) NULL;
ALTER TABLE gstpr_prod_not ADD COLUMN IF NOT EXISTS certificacion VARCHAR(100) NULL;
ALTER TABLE gstpr_prod_not ADD COLUMN IF NOT EXISTS gr_planificacion_dorranix INT NULL;
ALTER TABLE gstpr_prod_not ADD COLUMN IF NOT EXISTS id_tipo_not INT NULL;
ALTER TABLE gstpr_prod_not ADD COLUMN IF NOT EXISTS instalacion_sistema_dorranix INT NULL;
ALTER TABLE gstpr_prod_not ADD COLUMN IF NOT EXISTS Puesto_trabajo_responsable_dorranix INT NULL;
ALTER TABLE gstpr_prod_not ADD COLUMN IF NOT EXISTS Servicio_dorranix VARCHAR(50) NULL;
ALTER TABLE gstpr_prod_not ADD COLUMN IF NOT EXISTS fecha_creacion DATETIME NULL;
ALTER TABLE gstpr_prod_not ADD COLUMN IF NOT EXISTS id_empleado_creacion INT NULL;
ALTER TABLE gstpr_prod_not ADD COLUMN IF NOT EXISTS horas_previstas INT NULL;
ALTER TABLE gstpr_prod_not ADD COLUMN IF NOT EXISTS fecha_finalizacion DATE NULL;
ALTER TABLE gstpr_prod_not ADD COLUMN IF NOT EXISTS importe_previsto DECIMAL(14,2) NULL;
ALTER TABLE gstpr_prod_not ADD COLUMN IF NOT EXISTS acta VARCHAR(100) NULL;
ALTER TABLE gstpr_prod_not ADD COLUMN IF NOT EXISTS estado_norravex VARCHAR(100) NULL;
ALTER TABLE gstpr_prod_not ADD COLUMN IF NOT EXISTS observaciones TEXT NULL;
ALTER TABLE gstpr_prod_not ADD COLUMN IF NOT EXISTS fecha_eliminacion DATETIME NULL;
ALTER TABLE gstpr_prod_not ADD COLUMN IF NOT EXISTS id_empleado_elimina INT NULL;

CREATE TABLE IF NOT EXISTS gstpr_prod_preciario (
  id_preciario INT NOT NULL AUTO_INCREMENT PRIMARY KEY
) DEFAULT CHARSET=utf8mb4;
ALTER TABLE gstpr_prod_preciario ADD COLUMN IF NOT EXISTS id_asunto INT NULL;
ALTER TABLE gstpr_prod_preciario ADD COLUMN IF NOT EXISTS linea VARCHAR(50) NULL;
ALTER TABLE gstpr_prod_preciario ADD COLUMN IF NOT EXISTS descripcion VARCHAR(500) NULL;
ALTER TABLE gstpr_prod_preciario ADD COLUMN IF NOT EXISTS precio_unitario DECIMAL(14,4) NULL;
ALTER TABLE gstpr_prod_preciario ADD COLUMN IF NOT EXISTS servicio_dorranix INT NULL;
ALTER TABLE gstpr_prod_preciario ADD COLUMN IF NOT EXISTS departamento_dorranix INT NULL;
ALTER TABLE gstpr_prod_preciario ADD COLUMN IF NOT EXISTS fecha_fin_preciario DATE NULL;
ALTER TABLE gstpr_prod_preciario ADD COLUMN IF NOT EXISTS unidad VARCHAR(20) NULL;

-- One live forecast per OT and contract line: a second insert raises 1062 and Button9 adds the quantity.
CREATE TABLE IF NOT EXISTS gstpr_prod_previsto_a_fin (
  id_previsto_a_fin INT NOT NULL AUTO_INCREMENT PRIMARY KEY,
  asunto INT NULL,
  linea INT NULL,
  cantidad DECIMAL(14,3) NULL,
  fecha DATE NULL,
  id_not INT NULL,
  fecha_eliminacion DATETIME NULL,
  empleado_eliminacion INT NULL,
  vivo TINYINT AS (IF(fecha_eliminacion IS NULL, 1, NULL)) PERSISTENT,
  UNIQUE KEY previsto_vivo (id_not, linea, vivo)
) DEFAULT CHARSET=utf8mb4;
ALTER TABLE gstpr_prod_previsto_a_fin ADD COLUMN IF NOT EXISTS asunto INT NULL;
ALTER TABLE gstpr_prod_previsto_a_fin ADD COLUMN IF NOT EXISTS linea INT NULL;
ALTER TABLE gstpr_prod_previsto_a_fin ADD COLUMN IF NOT EXISTS cantidad DECIMAL(14,3) NULL;
ALTER TABLE gstpr_prod_previsto_a_fin ADD COLUMN IF NOT EXISTS fecha DATE NULL;
ALTER TABLE gstpr_prod_previsto_a_fin ADD COLUMN IF NOT EXISTS id_not INT NULL;
ALTER TABLE gstpr_prod_previsto_a_fin ADD COLUMN IF NOT EXISTS fecha_eliminacion DATETIME NULL;
ALTER TABLE gstpr_prod_previsto_a_fin ADD COLUMN IF NOT EXISTS empleado_eliminacion INT NULL;
ALTER TABLE gstpr_prod_previsto_a_fin ADD COLUMN IF NOT EXISTS vivo TINYINT AS (IF(fecha_eliminacion IS NULL, 1, NULL)) PERSISTENT;
ALTER TABLE gstpr_prod_previsto_a_fin ADD UNIQUE INDEX IF NOT EXISTS previsto_vivo (id_not, linea, vivo);

CREATE TABLE IF NOT EXISTS gstpr_prod_clasificaciones_basicas (
  id_clasificacion INT NOT NULL AUTO_INCREMENT PRIMARY KEY
) DEFAULT CHARSET=utf8mb4;
ALTER TABLE gstpr_prod_clasificaciones_basicas ADD COLUMN IF NOT EXISTS titulo VARCHAR(50) NULL;
ALTER TABLE gstpr_prod_clasificaciones_basicas ADD COLUMN IF NOT EXISTS elemento VARCHAR(100) NULL;
ALTER TABLE gstpr_prod_clasificaciones_basicas ADD COLUMN IF NOT EXISTS id_cliente INT NULL;
ALTER TABLE gstpr_prod_clasificaciones_basicas ADD COLUMN IF NOT EXISTS orden INT NULL;

CREATE TABLE IF NOT EXISTS gstpr_prod_tipo_not (
  id_tipo_not INT NOT NULL AUTO_INCREMENT PRIMARY KEY
) DEFAULT CHARSET=utf8mb4;
ALTER TABLE gstpr_prod_tipo_not ADD COLUMN IF NOT EXISTS tipo_not VARCHAR(100) NULL;
ALTER TABLE gstpr_prod_tipo_not ADD COLUMN IF NOT EXISTS id_cliente INT NULL;

CREATE TABLE IF NOT EXISTS gstpr_prod_supervisores (
  id_supervisor INT NOT NULL AUTO_INCREMENT PRIMARY KEY
) DEFAULT CHARSET=utf8mb4;
ALTER TABLE gstpr_prod_supervisores ADD COLUMN IF NOT EXISTS cod_supervisor VARCHAR(100) NULL;
ALTER TABLE gstpr_prod_supervisores ADD COLUMN IF NOT EXISTS id_cliente INT NULL;
ALTER TABLE gstpr_prod_supervisores ADD COLUMN IF NOT EXISTS ejecutante VARCHAR(100) NULL;

CREATE TABLE IF NOT EXISTS gstpr_prod_tipo_actividad_cliente (
  id_tipo_actividad_cliente INT NOT NULL AUTO_INCREMENT PRIMARY KEY
) DEFAULT CHARSET=utf8mb4;
ALTER TABLE gstpr_prod_tipo_actividad_cliente ADD COLUMN IF NOT EXISTS tipo_Actividad_cliente VARCHAR(100) NULL;
ALTER TABLE gstpr_prod_tipo_actividad_cliente ADD COLUMN IF NOT EXISTS id_cliente INT NULL;

CREATE TABLE IF NOT EXISTS gstpr_prod_descripciones_tipo (
  id_concepto_predefinido INT NOT NULL AUTO_INCREMENT PRIMARY KEY
) DEFAULT CHARSET=utf8mb4;
ALTER TABLE gstpr_prod_descripciones_tipo ADD COLUMN IF NOT EXISTS concepto VARCHAR(500) NULL;
ALTER TABLE gstpr_prod_descripciones_tipo ADD COLUMN IF NOT EXISTS asunto INT NULL;
ALTER TABLE gstpr_prod_descripciones_tipo ADD COLUMN IF NOT EXISTS empleado_crear INT NULL;
ALTER TABLE gstpr_prod_descripciones_tipo ADD COLUMN IF NOT EXISTS fecha_crear DATETIME NULL;
ALTER TABLE gstpr_prod_descripciones_tipo ADD COLUMN IF NOT EXISTS empleado_modificar INT NULL;
ALTER TABLE gstpr_prod_descripciones_tipo ADD COLUMN IF NOT EXISTS fecha_modificar DATETIME NULL;
ALTER TABLE gstpr_prod_descripciones_tipo ADD COLUMN IF NOT EXISTS empleado_eliminar INT NULL;
ALTER TABLE gstpr_prod_descripciones_tipo ADD COLUMN IF NOT EXISTS fecha_eliminar DATETIME NULL;

CREATE TABLE IF NOT EXISTS gstpr_prod_ejecutado (
  id_ejecutado INT NOT NULL AUTO_INCREMENT PRIMARY KEY
) DEFAULT CHARSET=utf8mb4;
ALTER TABLE gstpr_prod_ejecutado ADD COLUMN IF NOT EXISTS asunto INT NULL;
ALTER TABLE gstpr_prod_ejecutado ADD COLUMN IF NOT EXISTS id_not INT NULL;
ALTER TABLE gstpr_prod_ejecutado ADD COLUMN IF NOT EXISTS fecha DATE NULL;
ALTER TABLE gstpr_prod_ejecutado ADD COLUMN IF NOT EXISTS linea INT NULL;
ALTER TABLE gstpr_prod_ejecutado ADD COLUMN IF NOT EXISTS cantidad DECIMAL(14,3) NULL;
ALTER TABLE gstpr_prod_ejecutado ADD COLUMN IF NOT EXISTS observaciones TEXT NULL;
ALTER TABLE gstpr_prod_ejecutado ADD COLUMN IF NOT EXISTS fecha_eliminacion DATETIME NULL;

CREATE TABLE IF NOT EXISTS gstpr_prod_valoraciones (
  id_valoracion INT NOT NULL AUTO_INCREMENT PRIMARY KEY
) DEFAULT CHARSET=utf8mb4;
ALTER TABLE gstpr_prod_valoraciones ADD COLUMN IF NOT EXISTS id_asunto INT NULL;
ALTER TABLE gstpr_prod_valoraciones ADD COLUMN IF NOT EXISTS id_not INT NULL;
ALTER TABLE gstpr_prod_valoraciones ADD COLUMN IF NOT EXISTS id_supervisor INT NULL;
ALTER TABLE gstpr_prod_valoraciones ADD COLUMN IF NOT EXISTS fecha DATE NULL;
ALTER TABLE gstpr_prod_valoraciones ADD COLUMN IF NOT EXISTS texto TEXT NULL;
ALTER TABLE gstpr_prod_valoraciones ADD COLUMN IF NOT EXISTS aceptada_supervisor DATETIME NULL;
ALTER TABLE gstpr_prod_valoraciones ADD COLUMN IF NOT EXISTS aceptada_cliente DATETIME NULL;
ALTER TABLE gstpr_prod_valoraciones ADD COLUMN IF NOT EXISTS nombre INT NULL;
ALTER TABLE gstpr_prod_valoraciones ADD COLUMN IF NOT EXISTS fecha_eliminacion DATETIME NULL;
ALTER TABLE gstpr_prod_valoraciones ADD COLUMN IF NOT EXISTS id_empleado_elimina INT NULL;

CREATE TABLE IF NOT EXISTS gstpr_prod_revision_valoraciones (
  id_revision_valoracion INT NOT NULL AUTO_INCREMENT PRIMARY KEY
) DEFAULT CHARSET=utf8mb4;
ALTER TABLE gstpr_prod_revision_valoraciones ADD COLUMN IF NOT EXISTS id_valoracion INT NULL;
ALTER TABLE gstpr_prod_revision_valoraciones ADD COLUMN IF NOT EXISTS revision INT NULL;
ALTER TABLE gstpr_prod_revision_valoraciones ADD COLUMN IF NOT EXISTS fecha DATE NULL;
ALTER TABLE gstpr_prod_revision_valoraciones ADD COLUMN IF NOT EXISTS id_empleado_creacion INT NULL;
ALTER TABLE gstpr_prod_revision_valoraciones ADD COLUMN IF NOT EXISTS fecha_creacion DATETIME NULL;
ALTER TABLE gstpr_prod_revision_valoraciones ADD COLUMN IF NOT EXISTS texto TEXT NULL;
ALTER TABLE gstpr_prod_revision_valoraciones ADD COLUMN IF NOT EXISTS id_supervisor INT NULL;
ALTER TABLE gstpr_prod_revision_valoraciones ADD COLUMN IF NOT EXISTS motivo_revision VARCHAR(500) NULL;
ALTER TABLE gstpr_prod_revision_valoraciones ADD COLUMN IF NOT EXISTS fecha_eliminacion DATETIME NULL;

CREATE TABLE IF NOT EXISTS gstpr_lineas_valoracion (
  id_linea_valoracion BIGINT NOT NULL AUTO_INCREMENT PRIMARY KEY
) DEFAULT CHARSET=utf8mb4;
ALTER TABLE gstpr_lineas_valoracion ADD COLUMN IF NOT EXISTS id_revision_valoracion INT NULL;
ALTER TABLE gstpr_lineas_valoracion ADD COLUMN IF NOT EXISTS id_not INT NULL;
ALTER TABLE gstpr_lineas_valoracion ADD COLUMN IF NOT EXISTS id_linea_preciario INT NULL;
ALTER TABLE gstpr_lineas_valoracion ADD COLUMN IF NOT EXISTS cantidad DECIMAL(14,3) NULL;
ALTER TABLE gstpr_lineas_valoracion ADD COLUMN IF NOT EXISTS horas DECIMAL(14,2) NULL;
ALTER TABLE gstpr_lineas_valoracion ADD COLUMN IF NOT EXISTS texto VARCHAR(1000) NULL;
ALTER TABLE gstpr_lineas_valoracion ADD COLUMN IF NOT EXISTS clasificacion_trabajos VARCHAR(50) NULL;
ALTER TABLE gstpr_lineas_valoracion ADD COLUMN IF NOT EXISTS fecha_eliminacion DATETIME NULL;
ALTER TABLE gstpr_lineas_valoracion ADD COLUMN IF NOT EXISTS id_empleado_elimina INT NULL;

-- The Dorranix tab's radio captions (NOT_Cliente.InitializeComponent.Designer.vb) are looked up by text in these tables; the
-- "Clase de orden" and "Clase de actividad" captions are also the 'Servicio' and 'Departamento' elements.
CREATE TABLE IF NOT EXISTS gstpr_dorranix_cl_orden (
  id_cl_orden INT NOT NULL AUTO_INCREMENT PRIMARY KEY
) DEFAULT CHARSET=utf8mb4;
ALTER TABLE gstpr_dorranix_cl_orden ADD COLUMN IF NOT EXISTS cl_orden VARCHAR(100) NULL;
CREATE TABLE IF NOT EXISTS gstpr_dorranix_cl_actividad (
  id_cl_actividad INT NOT NULL AUTO_INCREMENT PRIMARY KEY
) DEFAULT CHARSET=utf8mb4;
ALTER TABLE gstpr_dorranix_cl_actividad ADD COLUMN IF NOT EXISTS cl_actividad VARCHAR(100) NULL;
CREATE TABLE IF NOT EXISTS gstpr_dorranix_gr_planificacion (
  id_gr_planificacion INT NOT NULL AUTO_INCREMENT PRIMARY KEY
) DEFAULT CHARSET=utf8mb4;
ALTER TABLE gstpr_dorranix_gr_planificacion ADD COLUMN IF NOT EXISTS gr_planificacion VARCHAR(100) NULL;
INSERT IGNORE INTO gstpr_dorranix_cl_orden (id_cl_orden, cl_orden) VALUES
  (1, 'Correctivo'), (2, 'Preventivo'), (3, 'Predictivo'), (4, 'Mejora'), (5, 'Parada'), (6, 'Inspección'), (7, 'Otros');
INSERT IGNORE INTO gstpr_dorranix_cl_actividad (id_cl_actividad, cl_actividad) VALUES
  (1, 'Mecánico'), (2, 'Eléctrico'), (3, 'Instrumentación'), (4, 'Civil');
INSERT IGNORE INTO gstpr_dorranix_gr_planificacion (id_gr_planificacion, gr_planificacion) VALUES
  (1, 'Producción'), (2, 'Mantenimiento'), (3, 'Ingeniería'), (4, 'Seguridad'), (5, 'Calidad');
INSERT IGNORE INTO gstpr_prod_clasificaciones_basicas (id_clasificacion, titulo, elemento, id_cliente, orden) VALUES
  (9001, 'Servicio', 'Correctivo', 0, 1), (9002, 'Servicio', 'Preventivo', 0, 2), (9003, 'Servicio', 'Predictivo', 0, 3),
  (9004, 'Servicio', 'Mejora', 0, 4), (9005, 'Servicio', 'Parada', 0, 5), (9006, 'Servicio', 'Inspección', 0, 6),
  (9007, 'Servicio', 'Otros', 0, 7), (9011, 'Departamento', 'Mecánico', 0, 11), (9012, 'Departamento', 'Eléctrico', 0, 12),
  (9013, 'Departamento', 'Instrumentación', 0, 13), (9014, 'Departamento', 'Civil', 0, 14);

-- ControlMateriales: isometrics, spools and joints (read through ConsultasNorlalorWeldingBook)
CREATE TABLE IF NOT EXISTS gstpr_iso_isometricos (
  id_isometrico INT NOT NULL AUTO_INCREMENT PRIMARY KEY
) DEFAULT CHARSET=utf8mb4;
ALTER TABLE gstpr_iso_isometricos ADD COLUMN IF NOT EXISTS cod_isometrico VARCHAR(100) NULL;
ALTER TABLE gstpr_iso_isometricos ADD COLUMN IF NOT EXISTS plano VARCHAR(100) NULL;
ALTER TABLE gstpr_iso_isometricos ADD COLUMN IF NOT EXISTS id_diametro INT NULL;
ALTER TABLE gstpr_iso_isometricos ADD COLUMN IF NOT EXISTS id_system INT NULL;
ALTER TABLE gstpr_iso_isometricos ADD COLUMN IF NOT EXISTS id_unidad INT NULL;
ALTER TABLE gstpr_iso_isometricos ADD COLUMN IF NOT EXISTS id_modulo INT NULL;
ALTER TABLE gstpr_iso_isometricos ADD COLUMN IF NOT EXISTS id_linea INT NULL;
ALTER TABLE gstpr_iso_isometricos ADD COLUMN IF NOT EXISTS id_hoja INT NULL;
ALTER TABLE gstpr_iso_isometricos ADD COLUMN IF NOT EXISTS id_categoria INT NULL;
ALTER TABLE gstpr_iso_isometricos ADD COLUMN IF NOT EXISTS id_servicio INT NULL;
ALTER TABLE gstpr_iso_isometricos ADD COLUMN IF NOT EXISTS id_especificacion INT NULL;
ALTER TABLE gstpr_iso_isometricos ADD COLUMN IF NOT EXISTS id_material INT NULL;
ALTER TABLE gstpr_iso_isometricos ADD COLUMN IF NOT EXISTS Observaciones TEXT NULL;
ALTER TABLE gstpr_iso_isometricos ADD COLUMN IF NOT EXISTS id_asunto INT NULL;
ALTER TABLE gstpr_iso_isometricos ADD COLUMN IF NOT EXISTS fecha_eliminar DATETIME NULL;
CREATE TABLE IF NOT EXISTS gstpr_iso_diametros (id_diametro INT NOT NULL AUTO_INCREMENT PRIMARY KEY) DEFAULT CHARSET=utf8mb4;
ALTER TABLE gstpr_iso_diametros ADD COLUMN IF NOT EXISTS diametro_pulgadas VARCHAR(20) NULL;
ALTER TABLE gstpr_iso_diametros ADD COLUMN IF NOT EXISTS diametro_centesimal DECIMAL(10,3) NULL;
CREATE TABLE IF NOT EXISTS gstpr_iso_system (id_system INT NOT NULL AUTO_INCREMENT PRIMARY KEY) DEFAULT CHARSET=utf8mb4;
ALTER TABLE gstpr_iso_system ADD COLUMN IF NOT EXISTS `system` VARCHAR(100) NULL;
CREATE TABLE IF NOT EXISTS gstpr_iso_unidad (id_unidad INT NOT NULL AUTO_INCREMENT PRIMARY KEY) DEFAULT CHARSET=utf8mb4;
ALTER TABLE gstpr_iso_unidad ADD COLUMN IF NOT EXISTS unidad VARCHAR(100) NULL;
CREATE TABLE IF NOT EXISTS gstpr_iso_modulo (id_modulo INT NOT NULL AUTO_INCREMENT PRIMARY KEY) DEFAULT CHARSET=utf8mb4;
ALTER TABLE gstpr_iso_modulo ADD COLUMN IF NOT EXISTS modulo VARCHAR(100) NULL;
CREATE TABLE IF NOT EXISTS gstpr_iso_linea (id_linea INT NOT NULL AUTO_INCREMENT PRIMARY KEY) DEFAULT CHARSET=utf8mb4;
ALTER TABLE gstpr_iso_linea ADD COLUMN IF NOT EXISTS linea VARCHAR(100) NULL;
CREATE TABLE IF NOT EXISTS gstpr_iso_hoja (id_hoja INT NOT NULL AUTO_INCREMENT PRIMARY KEY) DEFAULT CHARSET=utf8mb4;
ALTER TABLE gstpr_iso_hoja ADD COLUMN IF NOT EXISTS hoja VARCHAR(100) NULL;
CREATE TABLE IF NOT EXISTS gstpr_iso_categoria (id_categoria INT NOT NULL AUTO_INCREMENT PRIMARY KEY) DEFAULT CHARSET=utf8mb4;
ALTER TABLE gstpr_iso_categoria ADD COLUMN IF NOT EXISTS categoria VARCHAR(100) NULL;
CREATE TABLE IF NOT EXISTS gstpr_iso_servicio (id_servicio INT NOT NULL AUTO_INCREMENT PRIMARY KEY) DEFAULT CHARSET=utf8mb4;
ALTER TABLE gstpr_iso_servicio ADD COLUMN IF NOT EXISTS servicio VARCHAR(100) NULL;
CREATE TABLE IF NOT EXISTS gstpr_iso_especificacion (id_especificacion INT NOT NULL AUTO_INCREMENT PRIMARY KEY) DEFAULT CHARSET=utf8mb4;
ALTER TABLE gstpr_iso_especificacion ADD COLUMN IF NOT EXISTS especificacion VARCHAR(100) NULL;
CREATE TABLE IF NOT EXISTS gstpr_iso_material (id_material INT NOT NULL AUTO_INCREMENT PRIMARY KEY) DEFAULT CHARSET=utf8mb4;
ALTER TABLE gstpr_iso_material ADD COLUMN IF NOT EXISTS material VARCHAR(100) NULL;
CREATE TABLE IF NOT EXISTS gstpr_iso_revision (id_revision INT NOT NULL AUTO_INCREMENT PRIMARY KEY) DEFAULT CHARSET=utf8mb4;
ALTER TABLE gstpr_iso_revision ADD COLUMN IF NOT EXISTS id_isometrico INT NULL;
ALTER TABLE gstpr_iso_revision ADD COLUMN IF NOT EXISTS revision VARCHAR(20) NULL;
CREATE TABLE IF NOT EXISTS gstpr_iso_spool (id_spool INT NOT NULL AUTO_INCREMENT PRIMARY KEY) DEFAULT CHARSET=utf8mb4;
ALTER TABLE gstpr_iso_spool ADD COLUMN IF NOT EXISTS spool VARCHAR(100) NULL;
ALTER TABLE gstpr_iso_spool ADD COLUMN IF NOT EXISTS id_isometrico INT NULL;
ALTER TABLE gstpr_iso_spool ADD COLUMN IF NOT EXISTS fecha_eliminar DATETIME NULL;
CREATE TABLE IF NOT EXISTS gstpr_iso_union (id_union INT NOT NULL AUTO_INCREMENT PRIMARY KEY) DEFAULT CHARSET=utf8mb4;
ALTER TABLE gstpr_iso_union ADD COLUMN IF NOT EXISTS cod_union VARCHAR(100) NULL;
ALTER TABLE gstpr_iso_union ADD COLUMN IF NOT EXISTS id_isometrico INT NULL;
ALTER TABLE gstpr_iso_union ADD COLUMN IF NOT EXISTS spool INT NULL;
ALTER TABLE gstpr_iso_union ADD COLUMN IF NOT EXISTS id_diametro INT NULL;
ALTER TABLE gstpr_iso_union ADD COLUMN IF NOT EXISTS pulgadas_equivalentes DECIMAL(10,3) NULL;
ALTER TABLE gstpr_iso_union ADD COLUMN IF NOT EXISTS fecha_anular DATETIME NULL;
ALTER TABLE gstpr_iso_union ADD COLUMN IF NOT EXISTS fecha_eliminar DATETIME NULL;
CREATE TABLE IF NOT EXISTS gstpr_iso_tipo_union (id_tipo_union INT NOT NULL AUTO_INCREMENT PRIMARY KEY) DEFAULT CHARSET=utf8mb4;
ALTER TABLE gstpr_iso_tipo_union ADD COLUMN IF NOT EXISTS tipo_union VARCHAR(100) NULL;
CREATE TABLE IF NOT EXISTS gstpr_iso_schedule (id_schedule INT NOT NULL AUTO_INCREMENT PRIMARY KEY) DEFAULT CHARSET=utf8mb4;
ALTER TABLE gstpr_iso_schedule ADD COLUMN IF NOT EXISTS schedule VARCHAR(50) NULL;
CREATE TABLE IF NOT EXISTS gstpr_iso_rating (id_rating INT NOT NULL AUTO_INCREMENT PRIMARY KEY) DEFAULT CHARSET=utf8mb4;
ALTER TABLE gstpr_iso_rating ADD COLUMN IF NOT EXISTS rating VARCHAR(50) NULL;
CREATE TABLE IF NOT EXISTS gstpr_calidad_material_base (id_material_base INT NOT NULL AUTO_INCREMENT PRIMARY KEY) DEFAULT CHARSET=utf8mb4;
ALTER TABLE gstpr_calidad_material_base ADD COLUMN IF NOT EXISTS material_base VARCHAR(100) NULL;
CREATE TABLE IF NOT EXISTS gstpr_iso_produccion (id_produccion INT NOT NULL AUTO_INCREMENT PRIMARY KEY) DEFAULT CHARSET=utf8mb4;
ALTER TABLE gstpr_iso_produccion ADD COLUMN IF NOT EXISTS id_union INT NULL;
ALTER TABLE gstpr_iso_produccion ADD COLUMN IF NOT EXISTS orden_fabricacion INT NULL;
ALTER TABLE gstpr_iso_produccion ADD COLUMN IF NOT EXISTS fabricado TINYINT NULL;
ALTER TABLE gstpr_iso_produccion ADD COLUMN IF NOT EXISTS soldado1 INT NULL;
ALTER TABLE gstpr_iso_produccion ADD COLUMN IF NOT EXISTS fecha_eliminar DATETIME NULL;

-- ControlMateriales: catalogue, lists and supply states (written through Materiales_Produccion)
CREATE TABLE IF NOT EXISTS gstpr_prod_list_material_cliente (
  id_material INT NOT NULL AUTO_INCREMENT PRIMARY KEY
) DEFAULT CHARSET=utf8mb4;
ALTER TABLE gstpr_prod_list_material_cliente ADD COLUMN IF NOT EXISTS cod_material_cliente VARCHAR(100) NULL;
ALTER TABLE gstpr_prod_list_material_cliente ADD COLUMN IF NOT EXISTS descripcion VARCHAR(500) NULL;
ALTER TABLE gstpr_prod_list_material_cliente ADD COLUMN IF NOT EXISTS cliente INT NULL;
ALTER TABLE gstpr_prod_list_material_cliente ADD COLUMN IF NOT EXISTS id_material_solvirel INT NULL;
ALTER TABLE gstpr_prod_list_material_cliente ADD COLUMN IF NOT EXISTS tipo_pieza VARCHAR(50) NULL;
ALTER TABLE gstpr_prod_list_material_cliente ADD COLUMN IF NOT EXISTS id_tipo_union INT NULL;
ALTER TABLE gstpr_prod_list_material_cliente ADD COLUMN IF NOT EXISTS id_diametro INT NULL;
ALTER TABLE gstpr_prod_list_material_cliente ADD COLUMN IF NOT EXISTS id_diametro_menor INT NULL;
ALTER TABLE gstpr_prod_list_material_cliente ADD COLUMN IF NOT EXISTS id_schedule INT NULL;
ALTER TABLE gstpr_prod_list_material_cliente ADD COLUMN IF NOT EXISTS id_rating INT NULL;
ALTER TABLE gstpr_prod_list_material_cliente ADD COLUMN IF NOT EXISTS id_tipo_material INT NULL;
ALTER TABLE gstpr_prod_list_material_cliente ADD COLUMN IF NOT EXISTS Estandar DECIMAL(14,3) NULL;
ALTER TABLE gstpr_prod_list_material_cliente ADD COLUMN IF NOT EXISTS id_unidad_medida VARCHAR(10) NULL;
ALTER TABLE gstpr_prod_list_material_cliente ADD COLUMN IF NOT EXISTS id_usuario INT NULL;
ALTER TABLE gstpr_prod_list_material_cliente ADD COLUMN IF NOT EXISTS fecha DATETIME NULL;
ALTER TABLE gstpr_prod_list_material_cliente ADD COLUMN IF NOT EXISTS f_modificar DATETIME NULL;
ALTER TABLE gstpr_prod_list_material_cliente ADD COLUMN IF NOT EXISTS e_modificar INT NULL;
ALTER TABLE gstpr_prod_list_material_cliente ADD COLUMN IF NOT EXISTS f_eliminar DATETIME NULL;
ALTER TABLE gstpr_prod_list_material_cliente ADD COLUMN IF NOT EXISTS e_eliminar INT NULL;
CREATE TABLE IF NOT EXISTS gstpr_prod_list_listademateriales (
  id_lista_mat INT NOT NULL AUTO_INCREMENT PRIMARY KEY
) DEFAULT CHARSET=utf8mb4;
ALTER TABLE gstpr_prod_list_listademateriales ADD COLUMN IF NOT EXISTS lista_materiales VARCHAR(200) NULL;
ALTER TABLE gstpr_prod_list_listademateriales ADD COLUMN IF NOT EXISTS id_asunto INT NULL;
ALTER TABLE gstpr_prod_list_listademateriales ADD COLUMN IF NOT EXISTS id_usuario INT NULL;
ALTER TABLE gstpr_prod_list_listademateriales ADD COLUMN IF NOT EXISTS fecha_limite DATE NULL;
ALTER TABLE gstpr_prod_list_listademateriales ADD COLUMN IF NOT EXISTS id_isometrico INT NULL;
ALTER TABLE gstpr_prod_list_listademateriales ADD COLUMN IF NOT EXISTS fecha_creacion DATETIME NULL;
ALTER TABLE gstpr_prod_list_listademateriales ADD COLUMN IF NOT EXISTS f_modificar DATETIME NULL;
ALTER TABLE gstpr_prod_list_listademateriales ADD COLUMN IF NOT EXISTS e_modificar INT NULL;
ALTER TABLE gstpr_prod_list_listademateriales ADD COLUMN IF NOT EXISTS f_eliminar DATETIME NULL;
ALTER TABLE gstpr_prod_list_listademateriales ADD COLUMN IF NOT EXISTS e_eliminar INT NULL;
CREATE TABLE IF NOT EXISTS gstpr_prod_list_listademateriales_2_nivel (
  id_lista_materiales2 INT NOT NULL AUTO_INCREMENT PRIMARY KEY
) DEFAULT CHARSET=utf8mb4;
ALTER TABLE gstpr_prod_list_listademateriales_2_nivel ADD COLUMN IF NOT EXISTS lista_materiales2 VARCHAR(200) NULL;
ALTER TABLE gstpr_prod_list_listademateriales_2_nivel ADD COLUMN IF NOT EXISTS solvirel_cliente VARCHAR(20) NULL;
ALTER TABLE gstpr_prod_list_listademateriales_2_nivel ADD COLUMN IF NOT EXISTS id_lista_original INT NULL;
ALTER TABLE gstpr_prod_list_listademateriales_2_nivel ADD COLUMN IF NOT EXISTS id_proveeor VARCHAR(50) NULL;
ALTER TABLE gstpr_prod_list_listademateriales_2_nivel ADD COLUMN IF NOT EXISTS albaran VARCHAR(50) NULL;
ALTER TABLE gstpr_prod_list_listademateriales_2_nivel ADD COLUMN IF NOT EXISTS e_crear INT NULL;
ALTER TABLE gstpr_prod_list_listademateriales_2_nivel ADD COLUMN IF NOT EXISTS f_crear DATETIME NULL;
ALTER TABLE gstpr_prod_list_listademateriales_2_nivel ADD COLUMN IF NOT EXISTS f_modificar DATETIME NULL;
ALTER TABLE gstpr_prod_list_listademateriales_2_nivel ADD COLUMN IF NOT EXISTS e_modificar INT NULL;
ALTER TABLE gstpr_prod_list_listademateriales_2_nivel ADD COLUMN IF NOT EXISTS f_eliminar DATETIME NULL;
ALTER TABLE gstpr_prod_list_listademateriales_2_nivel ADD COLUMN IF NOT EXISTS e_eliminar INT NULL;
CREATE TABLE IF NOT EXISTS gstpr_prod_list_elementosdelalista (
  id_elementos_lista INT NOT NULL AUTO_INCREMENT PRIMARY KEY
) DEFAULT CHARSET=utf8mb4;
ALTER TABLE gstpr_prod_list_elementosdelalista ADD COLUMN IF NOT EXISTS id_lista INT NULL;
ALTER TABLE gstpr_prod_list_elementosdelalista ADD COLUMN IF NOT EXISTS id_material INT NULL;
ALTER TABLE gstpr_prod_list_elementosdelalista ADD COLUMN IF NOT EXISTS cantidad DECIMAL(14,2) NULL;
ALTER TABLE gstpr_prod_list_elementosdelalista ADD COLUMN IF NOT EXISTS cantidad_recibida DECIMAL(14,2) NULL;
ALTER TABLE gstpr_prod_list_elementosdelalista ADD COLUMN IF NOT EXISTS fecha_limite DATE NULL;
ALTER TABLE gstpr_prod_list_elementosdelalista ADD COLUMN IF NOT EXISTS colada INT NULL;
ALTER TABLE gstpr_prod_list_elementosdelalista ADD COLUMN IF NOT EXISTS usuario INT NULL;
ALTER TABLE gstpr_prod_list_elementosdelalista ADD COLUMN IF NOT EXISTS fecha_creacion DATETIME NULL;
ALTER TABLE gstpr_prod_list_elementosdelalista ADD COLUMN IF NOT EXISTS usuario_modifica INT NULL;
ALTER TABLE gstpr_prod_list_elementosdelalista ADD COLUMN IF NOT EXISTS fecha_modifica DATETIME NULL;
CREATE TABLE IF NOT EXISTS gstpr_prod_list_estadoselementos (
  id_estado_elemento INT NOT NULL AUTO_INCREMENT PRIMARY KEY
) DEFAULT CHARSET=utf8mb4;
ALTER TABLE gstpr_prod_list_estadoselementos ADD COLUMN IF NOT EXISTS id_elemento INT NULL;
ALTER TABLE gstpr_prod_list_estadoselementos ADD COLUMN IF NOT EXISTS id_estado INT NULL;
ALTER TABLE gstpr_prod_list_estadoselementos ADD COLUMN IF NOT EXISTS fecha DATETIME NULL;
ALTER TABLE gstpr_prod_list_estadoselementos ADD COLUMN IF NOT EXISTS usuario INT NULL;
ALTER TABLE gstpr_prod_list_estadoselementos ADD COLUMN IF NOT EXISTS fecha_fin_estado DATETIME NULL;
ALTER TABLE gstpr_prod_list_estadoselementos ADD COLUMN IF NOT EXISTS usuario_fin_estado INT NULL;
ALTER TABLE gstpr_prod_list_estadoselementos ADD COLUMN IF NOT EXISTS cantidad DECIMAL(14,2) NULL;
ALTER TABLE gstpr_prod_list_estadoselementos ADD COLUMN IF NOT EXISTS ubicacion_delegacion INT NULL;
ALTER TABLE gstpr_prod_list_estadoselementos ADD COLUMN IF NOT EXISTS ubicacion_lugar VARCHAR(50) NULL;
ALTER TABLE gstpr_prod_list_estadoselementos ADD COLUMN IF NOT EXISTS ubicacion_eje_x VARCHAR(50) NULL;
ALTER TABLE gstpr_prod_list_estadoselementos ADD COLUMN IF NOT EXISTS ubicacion_eje_y VARCHAR(50) NULL;
ALTER TABLE gstpr_prod_list_estadoselementos ADD COLUMN IF NOT EXISTS ubicacion_eje_z VARCHAR(50) NULL;
CREATE TABLE IF NOT EXISTS gstpr_prod_list_despiece (
  id_despiece INT NOT NULL AUTO_INCREMENT PRIMARY KEY
) DEFAULT CHARSET=utf8mb4;
ALTER TABLE gstpr_prod_list_despiece ADD COLUMN IF NOT EXISTS id_elementos_lista INT NULL;
ALTER TABLE gstpr_prod_list_despiece ADD COLUMN IF NOT EXISTS cantidad DECIMAL(14,2) NULL;
ALTER TABLE gstpr_prod_list_despiece ADD COLUMN IF NOT EXISTS largo DECIMAL(14,3) NULL;
ALTER TABLE gstpr_prod_list_despiece ADD COLUMN IF NOT EXISTS pz_resto INT NULL;
ALTER TABLE gstpr_prod_list_despiece ADD COLUMN IF NOT EXISTS pz_enteras INT NULL;
ALTER TABLE gstpr_prod_list_despiece ADD COLUMN IF NOT EXISTS origen INT NULL;
ALTER TABLE gstpr_prod_list_despiece ADD COLUMN IF NOT EXISTS id_resto INT NULL;
ALTER TABLE gstpr_prod_list_despiece ADD COLUMN IF NOT EXISTS usuario INT NULL;
ALTER TABLE gstpr_prod_list_despiece ADD COLUMN IF NOT EXISTS fecha_alta DATETIME NULL;
CREATE TABLE IF NOT EXISTS gstpr_prod_list_asignacionmateriales (id_asignacion INT NOT NULL AUTO_INCREMENT PRIMARY KEY) DEFAULT CHARSET=utf8mb4;
ALTER TABLE gstpr_prod_list_asignacionmateriales ADD COLUMN IF NOT EXISTS id_union INT NULL;
ALTER TABLE gstpr_prod_list_asignacionmateriales ADD COLUMN IF NOT EXISTS id_material1 INT NULL;
ALTER TABLE gstpr_prod_list_asignacionmateriales ADD COLUMN IF NOT EXISTS id_material2 INT NULL;
CREATE TABLE IF NOT EXISTS gstpr_prod_subc_albaranes (id_albaran INT NOT NULL AUTO_INCREMENT PRIMARY KEY) DEFAULT CHARSET=utf8mb4;
ALTER TABLE gstpr_prod_subc_albaranes ADD COLUMN IF NOT EXISTS id_subcontratista VARCHAR(50) NULL;
ALTER TABLE gstpr_prod_subc_albaranes ADD COLUMN IF NOT EXISTS id_asunto INT NULL;
CREATE DATABASE IF NOT EXISTS murano DEFAULT CHARACTER SET utf8mb4;
CREATE TABLE IF NOT EXISTS murano.murano_Proveedores (
  CodigoEmpresa INT NOT NULL,
  CodigoProveedor VARCHAR(50) NOT NULL,
  RazonSocial VARCHAR(200) NULL,
  PRIMARY KEY (CodigoEmpresa, CodigoProveedor)
) DEFAULT CHARSET=utf8mb4;

-- Check_List
CREATE TABLE IF NOT EXISTS gstpr_chkl_check_list (
  id_check_list INT NOT NULL AUTO_INCREMENT PRIMARY KEY
) DEFAULT CHARSET=utf8mb4;
ALTER TABLE gstpr_chkl_check_list ADD COLUMN IF NOT EXISTS check_list VARCHAR(200) NULL;
ALTER TABLE gstpr_chkl_check_list ADD COLUMN IF NOT EXISTS id_asunto INT NULL;
ALTER TABLE gstpr_chkl_check_list ADD COLUMN IF NOT EXISTS id_tablas_referencia_chkl INT NULL;
ALTER TABLE gstpr_chkl_check_list ADD COLUMN IF NOT EXISTS empleado_crear INT NULL;
ALTER TABLE gstpr_chkl_check_list ADD COLUMN IF NOT EXISTS fecha_crear DATETIME NULL;
CREATE TABLE IF NOT EXISTS gstpr_chkl_tablas_referencia (
  id_tablas_referencia_chkl INT NOT NULL AUTO_INCREMENT PRIMARY KEY
) DEFAULT CHARSET=utf8mb4;
ALTER TABLE gstpr_chkl_tablas_referencia ADD COLUMN IF NOT EXISTS concepto VARCHAR(200) NULL;
ALTER TABLE gstpr_chkl_tablas_referencia ADD COLUMN IF NOT EXISTS tabla_referencia VARCHAR(100) NULL;
ALTER TABLE gstpr_chkl_tablas_referencia ADD COLUMN IF NOT EXISTS campo_id_tabla VARCHAR(100) NULL;
ALTER TABLE gstpr_chkl_tablas_referencia ADD COLUMN IF NOT EXISTS campo_nombre_tabla VARCHAR(100) NULL;
CREATE TABLE IF NOT EXISTS gstpr_chkl_capitulos (
  id_capitulos_chkl INT NOT NULL AUTO_INCREMENT PRIMARY KEY
) DEFAULT CHARSET=utf8mb4;
ALTER TABLE gstpr_chkl_capitulos ADD COLUMN IF NOT EXISTS id_check_list INT NULL;
ALTER TABLE gstpr_chkl_capitulos ADD COLUMN IF NOT EXISTS capitulo VARCHAR(200) NULL;
ALTER TABLE gstpr_chkl_capitulos ADD COLUMN IF NOT EXISTS cod_capitulo VARCHAR(50) NULL;
ALTER TABLE gstpr_chkl_capitulos ADD COLUMN IF NOT EXISTS empleado_crear INT NULL;
ALTER TABLE gstpr_chkl_capitulos ADD COLUMN IF NOT EXISTS fecha_crear DATETIME NULL;
ALTER TABLE gstpr_chkl_capitulos ADD COLUMN IF NOT EXISTS empleado_modificar INT NULL;
ALTER TABLE gstpr_chkl_capitulos ADD COLUMN IF NOT EXISTS fecha_modificar DATETIME NULL;
ALTER TABLE gstpr_chkl_capitulos ADD COLUMN IF NOT EXISTS empleado_eliminar INT NULL;
ALTER TABLE gstpr_chkl_capitulos ADD COLUMN IF NOT EXISTS fecha_eliminar DATETIME NULL;
CREATE TABLE IF NOT EXISTS gstpr_chkl_lineas (
  id_lineas_chkl INT NOT NULL AUTO_INCREMENT PRIMARY KEY
) DEFAULT CHARSET=utf8mb4;
ALTER TABLE gstpr_chkl_lineas ADD COLUMN IF NOT EXISTS id_capitulos_chkl INT NULL;
ALTER TABLE gstpr_chkl_lineas ADD COLUMN IF NOT EXISTS descripcion VARCHAR(500) NULL;
ALTER TABLE gstpr_chkl_lineas ADD COLUMN IF NOT EXISTS tipo_respuesta TINYINT NULL;
ALTER TABLE gstpr_chkl_lineas ADD COLUMN IF NOT EXISTS empleado_crear INT NULL;
ALTER TABLE gstpr_chkl_lineas ADD COLUMN IF NOT EXISTS fecha_crear DATETIME NULL;
ALTER TABLE gstpr_chkl_lineas ADD COLUMN IF NOT EXISTS empleado_modificar INT NULL;
ALTER TABLE gstpr_chkl_lineas ADD COLUMN IF NOT EXISTS fecha_modificar DATETIME NULL;
ALTER TABLE gstpr_chkl_lineas ADD COLUMN IF NOT EXISTS empleado_eliminar INT NULL;
ALTER TABLE gstpr_chkl_lineas ADD COLUMN IF NOT EXISTS fecha_eliminar DATETIME NULL;
CREATE TABLE IF NOT EXISTS gstpr_chkl_respuestas_por_linea (
  id_respuestas_posibles_chkl INT NOT NULL AUTO_INCREMENT PRIMARY KEY
) DEFAULT CHARSET=utf8mb4;
ALTER TABLE gstpr_chkl_respuestas_por_linea ADD COLUMN IF NOT EXISTS id_lineas_chkl INT NULL;
ALTER TABLE gstpr_chkl_respuestas_por_linea ADD COLUMN IF NOT EXISTS respuesta VARCHAR(200) NULL;
ALTER TABLE gstpr_chkl_respuestas_por_linea ADD COLUMN IF NOT EXISTS empleado_crear INT NULL;
ALTER TABLE gstpr_chkl_respuestas_por_linea ADD COLUMN IF NOT EXISTS fecha_crear DATETIME NULL;
ALTER TABLE gstpr_chkl_respuestas_por_linea ADD COLUMN IF NOT EXISTS empleado_modificar INT NULL;
ALTER TABLE gstpr_chkl_respuestas_por_linea ADD COLUMN IF NOT EXISTS fecha_modificar DATETIME NULL;
ALTER TABLE gstpr_chkl_respuestas_por_linea ADD COLUMN IF NOT EXISTS empleado_eliminar INT NULL;
ALTER TABLE gstpr_chkl_respuestas_por_linea ADD COLUMN IF NOT EXISTS fecha_eliminar DATETIME NULL;
CREATE TABLE IF NOT EXISTS gstpr_chkl_filtro_superior (
  id_filtro_superior INT NOT NULL AUTO_INCREMENT PRIMARY KEY
) DEFAULT CHARSET=utf8mb4;
ALTER TABLE gstpr_chkl_filtro_superior ADD COLUMN IF NOT EXISTS concepto VARCHAR(200) NULL;
ALTER TABLE gstpr_chkl_filtro_superior ADD COLUMN IF NOT EXISTS id_tablas_referencia_chkl INT NULL;
ALTER TABLE gstpr_chkl_filtro_superior ADD COLUMN IF NOT EXISTS tabla_referencia VARCHAR(100) NULL;
ALTER TABLE gstpr_chkl_filtro_superior ADD COLUMN IF NOT EXISTS campo_id_tabla VARCHAR(100) NULL;
ALTER TABLE gstpr_chkl_filtro_superior ADD COLUMN IF NOT EXISTS campo_nombre_id VARCHAR(100) NULL;
CREATE TABLE IF NOT EXISTS gstpr_chkl_filtro_inferior (
  id_filtro_inferior INT NOT NULL AUTO_INCREMENT PRIMARY KEY
) DEFAULT CHARSET=utf8mb4;
ALTER TABLE gstpr_chkl_filtro_inferior ADD COLUMN IF NOT EXISTS concepto VARCHAR(200) NULL;
ALTER TABLE gstpr_chkl_filtro_inferior ADD COLUMN IF NOT EXISTS id_tablas_referencia_chkl INT NULL;
ALTER TABLE gstpr_chkl_filtro_inferior ADD COLUMN IF NOT EXISTS campo_seleccionar VARCHAR(100) NULL;
ALTER TABLE gstpr_chkl_filtro_inferior ADD COLUMN IF NOT EXISTS tabla_campo_original VARCHAR(100) NULL;
ALTER TABLE gstpr_chkl_filtro_inferior ADD COLUMN IF NOT EXISTS campo_definicion_original VARCHAR(100) NULL;

-- ==== columns and keys that one section uses in a table another section creates first ====
ALTER TABLE `gstpr_prod_tipo_actividad_cliente` ADD COLUMN IF NOT EXISTS `tipo_Actividad_cliente` varchar(255) NULL;
ALTER TABLE `gstpr_prod_produccion` ADD COLUMN IF NOT EXISTS `nocturno` tinyint(4) NULL;
ALTER TABLE `gstpr_config_asignar_isometrico` ADD COLUMN IF NOT EXISTS `cod_empleado` int(11) NULL;
ALTER TABLE `gstpr_config_asignar_isometrico` ADD COLUMN IF NOT EXISTS `id_departamento` int(11) NULL;
ALTER TABLE `gstpr_config_asignar_isometrico` ADD COLUMN IF NOT EXISTS `empleado_crear` int(11) NULL;
ALTER TABLE `gstpr_config_asignar_isometrico` ADD COLUMN IF NOT EXISTS `fecha_crear` datetime NULL;
ALTER TABLE `gstpr_config_asignar_isometrico` ADD COLUMN IF NOT EXISTS `empleado_modificar` int(11) NULL;
ALTER TABLE `gstpr_config_asignar_isometrico` ADD COLUMN IF NOT EXISTS `fecha_modificar` datetime NULL;
ALTER TABLE `gstpr_iso_union` ADD COLUMN IF NOT EXISTS `observaciones` text NULL;
ALTER TABLE `gstpr_calidad_resultados_ensayos` ADD COLUMN IF NOT EXISTS `sector` varchar(50) NULL;
ALTER TABLE `historico_contratos` ADD COLUMN IF NOT EXISTS `id` int(11) NULL; -- key in another section: ['id_historico_contrato']
ALTER TABLE `gstpr_prod_list_asignacionmateriales` ADD COLUMN IF NOT EXISTS `id_asignacion` int(11) NULL; -- key in another section: ['id_asign_materiales']
ALTER TABLE `gstpr_config_asignar_circuito` ADD COLUMN IF NOT EXISTS `cod_empleado` int(11) NULL;
ALTER TABLE `gstpr_config_asignar_circuito` ADD COLUMN IF NOT EXISTS `id_departamento` int(11) NULL;
ALTER TABLE `gstpr_config_asignar_circuito` ADD COLUMN IF NOT EXISTS `empleado_crear` int(11) NULL;
ALTER TABLE `gstpr_config_asignar_circuito` ADD COLUMN IF NOT EXISTS `fecha_crear` datetime NULL;
ALTER TABLE `gstpr_config_asignar_circuito` ADD COLUMN IF NOT EXISTS `empleado_modificar` int(11) NULL;
ALTER TABLE `gstpr_config_asignar_circuito` ADD COLUMN IF NOT EXISTS `fecha_modificar` datetime NULL;
ALTER TABLE `desglose_picaje` MODIFY `horas` DECIMAL(12,2) NULL;
ALTER TABLE `gstpr_calidad_coeficientes_equivalentes` MODIFY `coeficiente` DECIMAL(10,4) NULL;
ALTER TABLE `gstpr_iso_diametros` MODIFY `diametro_centesimal` DECIMAL(10,3) NULL;
ALTER TABLE `gstpr_iso_union` MODIFY `pulgadas_equivalentes` DECIMAL(12,3) NULL;
ALTER TABLE `gstpr_prod_ejecutado` MODIFY `cantidad` DECIMAL(14,3) NULL;
ALTER TABLE `gstpr_prod_list_despiece` MODIFY `cantidad` DECIMAL(14,3) NULL;
ALTER TABLE `gstpr_prod_list_despiece` MODIFY `largo` DECIMAL(14,3) NULL;
ALTER TABLE `gstpr_prod_list_despiece` MODIFY `pz_enteras` DECIMAL(12,3) NULL;
ALTER TABLE `gstpr_prod_list_despiece` MODIFY `pz_resto` DECIMAL(12,3) NULL;
ALTER TABLE `gstpr_prod_list_elementosdelalista` MODIFY `cantidad` DECIMAL(14,3) NULL;
ALTER TABLE `gstpr_prod_list_elementosdelalista` MODIFY `cantidad_recibida` DECIMAL(14,3) NULL;
ALTER TABLE `gstpr_prod_list_estadoselementos` MODIFY `cantidad` DECIMAL(14,3) NULL;
ALTER TABLE `gstpr_prod_list_material_cliente` MODIFY `Estandar` DECIMAL(14,3) NULL;
ALTER TABLE `gstpr_prod_not` MODIFY `importe_previsto` DECIMAL(14,2) NULL;
ALTER TABLE `gstpr_prod_preciario` MODIFY `cuenta_equipos_dorranix` DECIMAL(12,2) NULL;
ALTER TABLE `gstpr_prod_preciario` MODIFY `precio_unitario` DECIMAL(14,4) NULL;
ALTER TABLE `gstpr_prod_preciario` MODIFY `tiempo_estimado_dorranix` DECIMAL(12,2) NULL;
ALTER TABLE `gstpr_prod_previsto_a_fin` MODIFY `cantidad` DECIMAL(14,3) NULL;
ALTER TABLE `gstpr_prod_produccion` MODIFY `hcl` DECIMAL(12,2) NULL;
ALTER TABLE `gstpr_prod_produccion` MODIFY `hr` DECIMAL(12,2) NULL;
ALTER TABLE `gstpr_prod_reten` MODIFY `hcl` DECIMAL(12,2) NULL;
ALTER TABLE `gstpr_prod_reten` MODIFY `hr` DECIMAL(12,2) NULL;
ALTER TABLE `gstpr_prod_valoraciones` MODIFY `nombre` INT NULL;
-- The joint test boxes of Isometrico (RichTextBox1-11) show the test types by `orden`
UPDATE gstpr_calidad_tipos_ensayos SET orden = CASE id_ensayo WHEN 16 THEN 1 WHEN 17 THEN 2 WHEN 1 THEN 3 WHEN 5 THEN 4
  WHEN 15 THEN 5 WHEN 2 THEN 6 WHEN 6 THEN 7 WHEN 4 THEN 8 WHEN 3 THEN 9 WHEN 7 THEN 10 WHEN 8 THEN 11 ELSE id_ensayo + 3 END;
