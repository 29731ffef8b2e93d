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
