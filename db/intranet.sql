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
INSERT IGNORE INTO gstpr_iso_materiales_end VALUES (1,'AC'),(2,'Aleado'),(3,'Inox');
CREATE TABLE IF NOT EXISTS gstpr_iso_material (
  id_material INT NOT NULL AUTO_INCREMENT PRIMARY KEY, material VARCHAR(150) NULL, id_material_end INT NULL
) DEFAULT CHARSET=utf8mb4;
CREATE TABLE IF NOT EXISTS gstpr_iso_diametros (
  id_diametro INT NOT NULL AUTO_INCREMENT PRIMARY KEY, diametro_pulgadas VARCHAR(20) NULL, diametro_centesimal DECIMAL(10,3) NULL, placas INT NULL
) DEFAULT CHARSET=utf8mb4;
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
INSERT IGNORE INTO gstpr_iso_tipo_union VALUES (1,'BW'),(2,'INJ45'),(3,'INJ90'),(4,'OLET'),(5,'WELD'),(6,'SP'),(7,'SW'),
  (8,'THR'),(9,'THRS'),(11,'REF'),(12,'CUN'),(13,'BD'),(14,'TH'),(15,'BR');
CREATE TABLE IF NOT EXISTS gstpr_iso_zonas_trabajo (
  id_zona_trabajo INT NOT NULL AUTO_INCREMENT PRIMARY KEY, zona_trabajo VARCHAR(10) NULL
) DEFAULT CHARSET=utf8mb4;
INSERT IGNORE INTO gstpr_iso_zonas_trabajo VALUES (1,'FW'),(2,'WS'),(3,'GW');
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
INSERT IGNORE INTO gstpr_calidad_tipos_ensayos VALUES (16,'Visual',1),(17,'L.P. Bisel',2),(1,'RxATT',3),(5,'Trat. Térm.',4),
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
INSERT IGNORE INTO gstpr_departamentos VALUES (1,'Producción'),(2,'Calidad');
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
INSERT IGNORE INTO gstpr_prod_list_estados VALUES (1,'Solicitado'),(2,'Previsión'),(3,'Reclamado'),(4,'Recepcionado');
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
