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

-- The Dorranix tab's radio captions (NOT_Cliente.3.Designer.vb) are looked up by text in these tables; the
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
