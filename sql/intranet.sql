-- Schema of the database `intranet`: every table and column that the program reads or writes, plus the
-- reference rows a job needs. The first column of each table is its AUTO_INCREMENT key (Conexion.nombre_campo_id
-- reads ordinal position 1); rows are soft-deleted through f_eliminar / e_eliminar.

CREATE TABLE delegaciones (
  id_delegacion INT AUTO_INCREMENT PRIMARY KEY,
  delegacion VARCHAR(100),
  cod_delegacion_asuntos VARCHAR(20)
);

CREATE TABLE cuentas_cotizacion (
  id_cuenta_cotizacion INT AUTO_INCREMENT PRIMARY KEY,
  num_cuenta_cotizacion VARCHAR(30),
  id_delegacion INT
);

CREATE TABLE centros_cotizacion (
  id_centro_cotizacion INT AUTO_INCREMENT PRIMARY KEY,
  centro_cotizacion VARCHAR(150),
  cod_empresa INT,
  id_cuenta_cotizacion INT
);

CREATE TABLE empleados (
  cod_empleado INT AUTO_INCREMENT PRIMARY KEY,
  nombre VARCHAR(100),
  apellidos VARCHAR(150),
  nombre_completo VARCHAR(250),
  dni_sf VARCHAR(20),
  num_seg_soc VARCHAR(20),
  f_nacimiento DATE,
  oficio VARCHAR(100),
  delegacion_domicilio VARCHAR(100)
);

CREATE TABLE historico_contratos (
  id_historico_contrato INT AUTO_INCREMENT PRIMARY KEY,
  cod_empleado INT,
  id_centro_cotizacion INT,
  f_alta DATETIME,
  f_baja DATETIME,
  oficio_gestoria VARCHAR(100),
  categoria_gestoria VARCHAR(100)
);

CREATE TABLE empleados_dlg_gestion (
  id_dlg_gestion INT AUTO_INCREMENT PRIMARY KEY,
  id_empleado INT,
  id_delegacion INT,
  f_fin DATETIME
);

CREATE TABLE excel_puestos_solvirel (
  id_puesto INT AUTO_INCREMENT PRIMARY KEY,
  puesto VARCHAR(150),
  rama VARCHAR(100),
  especialidad VARCHAR(100),
  grupo_categoria VARCHAR(100)
);

CREATE TABLE fr_puestos (
  id_puesto INT AUTO_INCREMENT PRIMARY KEY,
  puesto VARCHAR(150)
);

CREATE TABLE fr_hist_puestos_empleado (
  id_hist_puesto_empleado INT AUTO_INCREMENT PRIMARY KEY,
  id_empleado INT,
  id_puesto INT,
  f_fin DATETIME
);

CREATE TABLE excel_empleados_categoria_superior (
  id_categoria_superior INT AUTO_INCREMENT PRIMARY KEY,
  id_empleado INT,
  puesto_solvirel VARCHAR(150),
  id_puesto INT
);

CREATE TABLE cptcn_categorias_jr (
  id_categoria_jr INT AUTO_INCREMENT PRIMARY KEY,
  cod_empleado INT,
  id_delegacion INT,
  id_puesto INT,
  f_eliminar DATETIME
);

-- The permission names granted to each employee (Panel_Inicio.recuperar_permisos_cptcn), e.g. 'Gestor Central'.
CREATE TABLE cptcn_permisos_empleados (
  id_permiso_empleado INT AUTO_INCREMENT PRIMARY KEY,
  cod_empleado INT,
  permiso VARCHAR(100),
  e_crear INT,
  f_crear DATETIME,
  e_eliminar INT,
  f_eliminar DATETIME
);

CREATE TABLE cptcn_altasbajas_tiposdeestados (
  id_tipodeestado INT AUTO_INCREMENT PRIMARY KEY,
  cod_tipodeestado VARCHAR(100)
);

CREATE TABLE cptcn_altasbajas_solicitud (
  id_solicitud_altabaja INT AUTO_INCREMENT PRIMARY KEY,
  id_delegacion INT,
  id_centro_cotizacion INT,
  tipo CHAR(1),
  e_tramitar INT,
  f_tramitar DATETIME,
  e_crear INT,
  f_crear DATETIME,
  e_eliminar INT,
  f_eliminar DATETIME
);

CREATE TABLE cptcn_altasbajas_solicitud_estados (
  id_estado_solicitud_altabaja INT AUTO_INCREMENT PRIMARY KEY,
  id_solicitud_altabaja INT,
  id_tipodeestado INT,
  e_crear INT,
  f_crear DATETIME,
  e_eliminar INT,
  f_eliminar DATETIME
);

CREATE TABLE cptcn_altasbajas_solicitud_revisiones (
  id_revision_solicitud_altabaja INT AUTO_INCREMENT PRIMARY KEY,
  id_solicitud_altabaja INT,
  revision INT,
  e_crear INT,
  f_crear DATETIME,
  e_eliminar INT,
  f_eliminar DATETIME
);

CREATE TABLE cptcn_altasbajas_solicitud_datos (
  id_dato_solicitud_altabaja INT AUTO_INCREMENT PRIMARY KEY,
  id_solicitud_altabaja INT,
  id_revision_solicitud_altabaja INT,
  cod_empleado INT,
  nombre VARCHAR(250),
  nif VARCHAR(20),
  naf VARCHAR(20),
  f_nacimiento DATE,
  f_alta_baja DATE,
  categoria VARCHAR(250),
  id_puesto INT,
  grupo_cotizacion VARCHAR(20),
  tipo_contrato VARCHAR(50),
  duracion VARCHAR(100),
  condiciones VARCHAR(500),
  observaciones TEXT,
  e_anular INT,
  f_anular DATETIME,
  e_crear INT,
  f_crear DATETIME,
  e_eliminar INT,
  f_eliminar DATETIME
);

CREATE TABLE cptcn_altasbajas_solicitud_autorizacion (
  id_autorizacion_solicitud_altabaja INT AUTO_INCREMENT PRIMARY KEY,
  id_solicitud_altabaja INT,
  id_revision_solicitud_altabaja INT,
  administrativa INT,
  codigo_vb VARCHAR(10),
  ok_vb CHAR(1),
  f_ok_vb DATETIME,
  e_tramitar INT,
  codigo_direccion VARCHAR(10),
  ok_direccion CHAR(1),
  f_ok_autorizacion DATETIME,
  gestor_central INT,
  f_modificar DATETIME,
  e_crear INT,
  f_crear DATETIME,
  e_eliminar INT,
  f_eliminar DATETIME
);

CREATE TABLE cptcn_altasbajas_tramitar_gestor_central (
  id_tramitar INT AUTO_INCREMENT PRIMARY KEY,
  e_inicio INT,
  f_inicio DATETIME,
  e_fin INT,
  f_fin DATETIME
);

CREATE TABLE cptcn_altasbajas_email_concopia (
  id_email_concopia INT AUTO_INCREMENT PRIMARY KEY,
  id_solicitud_altabaja INT,
  cod_email_concopia VARCHAR(250),
  e_crear INT,
  f_crear DATETIME,
  e_eliminar INT,
  f_eliminar DATETIME
);

-- The recipients of each kind of e-mail that Enviar_email.enviar sends: modo 1 approval code, 2 management's
-- authorisation, 3 authorised (agency), 4 central management and annulments.
CREATE TABLE cptcn_altasbajas_email_destinatarios (
  id_destinatario INT AUTO_INCREMENT PRIMARY KEY,
  modo INT,
  email VARCHAR(250),
  f_eliminar DATETIME
);

CREATE TABLE tipos_ficheros (
  id_tipo_fichero INT AUTO_INCREMENT PRIMARY KEY,
  tipo_fichero VARCHAR(100),
  id_submodulo INT,
  visible_altas INT,
  id_ruta INT
);

CREATE TABLE docuemtos_altasbajas_uploads (
  id_upload_documento_altabaja INT AUTO_INCREMENT PRIMARY KEY,
  id_dato_solicitud_altabaja INT,
  id_tipo_fichero INT,
  id_upload INT,
  cod_empleado INT,
  nombre_fichero VARCHAR(250),
  fichero LONGBLOB,
  e_crear INT,
  f_crear DATETIME
);

CREATE TABLE cptcn_altasbajas_solicitud_documentos_adjuntos (
  id_documento_adjunto INT AUTO_INCREMENT PRIMARY KEY,
  id_solicitud_altabaja INT,
  id_upload_documento_altabaja INT,
  e_crear INT,
  f_crear DATETIME,
  e_eliminar INT,
  f_eliminar DATETIME
);

CREATE TABLE cptcn_log (
  id_log INT AUTO_INCREMENT PRIMARY KEY,
  descripcion TEXT,
  ex TEXT,
  e_crear INT,
  f_crear DATETIME
);

CREATE TABLE cptcn_incidencias_definicion_triple_AAA (
  id_triple_a INT AUTO_INCREMENT PRIMARY KEY,
  cod_triple_a VARCHAR(100)
);

CREATE TABLE cptcn_incidencias_triple_AAA (
  id_incidencia_triple_a INT AUTO_INCREMENT PRIMARY KEY,
  cod_empleado INT,
  id_triple_a INT,
  f_eliminar DATETIME
);

CREATE TABLE cptcn_causas_bajadefinitiva (
  id_causa_bajadefinitiva INT AUTO_INCREMENT PRIMARY KEY,
  cod_causa_bajadefinitiva VARCHAR(100)
);

-- e_levantar_bajadefinitiva: who marked the definitive leave as liftable (NULL or 0 when it is not).
CREATE TABLE cptcn_bajasdefinitivas (
  id_bajadefinitiva INT AUTO_INCREMENT PRIMARY KEY,
  cod_empleado INT,
  id_causa INT,
  e_levantar_bajadefinitiva INT
);

-- The employees added to the list of the selection process `orden` (empleados_para_proceso); cumple 1 when
-- no flag was shown.
CREATE TABLE cptcn_procesos_seleccion_listado (
  id_listado INT AUTO_INCREMENT PRIMARY KEY,
  orden INT,
  cod_empleado INT,
  cumple INT,
  e_crear INT,
  f_crear DATETIME
);

INSERT INTO cptcn_altasbajas_tiposdeestados (id_tipodeestado, cod_tipodeestado) VALUES
  (1, 'Pendiente'),
  (2, 'Cód VB en gestión'),
  (3, 'Cód VB ok. Solicitado Cód Aut'),
  (4, 'Cód Aut pendiente'),
  (5, 'Autorizada'),
  (6, 'Tramitada'),
  (7, 'Anulada'),
  (8, 'Cód VB pasivado'),
  (9, 'Cód Aut pasivado');
