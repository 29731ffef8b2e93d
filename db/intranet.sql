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
