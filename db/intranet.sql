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
-- Test types: the END grid has one column per fixed id 1-18 (ConsultasNorlalorWeldingBook.3.vb consulta_dgv_end).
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
