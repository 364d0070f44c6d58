-- Test data: two delegations and centres, positions, employees with contracts, file types, e-mail recipients,
-- a "Gestor Central" user (100) and an office user (200); flags: 301 a triple-A incident, 302 a liftable
-- definitive leave, 304 one that is not.
INSERT INTO delegaciones (id_delegacion, delegacion, cod_delegacion_asuntos) VALUES (1, 'Madrid', 'MAD'), (2, 'Sevilla', 'SEV');
INSERT INTO cuentas_cotizacion (id_cuenta_cotizacion, num_cuenta_cotizacion, id_delegacion) VALUES (1, '28111111111', 1), (2, '41222222222', 2);
INSERT INTO centros_cotizacion (id_centro_cotizacion, centro_cotizacion, cod_empresa, id_cuenta_cotizacion) VALUES
  (1, 'Centro Norte', 100, 1), (2, 'Centro Sur', 100, 2), (3, 'Otra empresa', 200, 1);
INSERT INTO excel_puestos_solvirel (id_puesto, puesto, rama, especialidad, grupo_categoria) VALUES
  (7, 'Peón', 'Obra', 'General', 'B'), (12, 'Oficial 1ª Albañil', 'Obra', 'Albañilería', 'A');
INSERT INTO empleados (cod_empleado, nombre, apellidos, dni_sf, num_seg_soc, f_nacimiento, oficio) VALUES
  (100, 'Ana', 'Gestora Central', '10000000A', '280000000100', '1980-01-01', 'Gestora'),
  (200, 'Luis', 'Administrativo Sur', '20000000B', '280000000200', '1985-02-02', 'Administrativo'),
  (301, 'Marta', 'Obrera Uno', '30100000C', '280000000301', '1990-03-03', 'Peón'),
  (302, 'Pedro', 'Obrero Dos', '30200000D', '280000000302', '1991-04-04', 'Albañil'),
  (303, 'Rosa', 'Sin Marcas', '30300000E', '280000000303', '1992-05-05', 'Peón'),
  (304, 'Juan', 'Baja Firme', '30400000F', '280000000304', '1993-06-06', 'Peón');
INSERT INTO historico_contratos (cod_empleado, id_centro_cotizacion, f_alta, f_baja) VALUES
  (100, 1, '2020-01-01', NULL), (200, 2, '2020-01-01', NULL), (301, 1, '2021-01-01', NULL), (302, 2, '2021-01-01', NULL);
INSERT INTO empleados_dlg_gestion (id_empleado, id_delegacion, f_fin) VALUES (100, 1, NULL), (200, 2, NULL);
INSERT INTO excel_empleados_categoria_superior (id_empleado, puesto_solvirel, id_puesto) VALUES (301, 'Peón', 7), (302, 'Oficial 1ª Albañil', 12);
INSERT INTO cptcn_permisos_empleados (cod_empleado, permiso) VALUES (100, 'Gestor Central');
INSERT INTO tipos_ficheros (id_tipo_fichero, tipo_fichero, id_submodulo, visible_altas) VALUES (1, 'DNI', 33, 1), (2, 'Contrato', 33, 1), (3, 'Oculto', 33, 0);
INSERT INTO cptcn_altasbajas_email_destinatarios (modo, email) VALUES
  (1, 'visto.bueno@example.com'), (2, 'direccion@example.com'), (3, 'gestoria@example.com'), (4, 'gestor.central@example.com');
INSERT INTO cptcn_incidencias_definicion_triple_AAA (id_triple_a, cod_triple_a) VALUES (1, 'AAA - Absentismo');
INSERT INTO cptcn_incidencias_triple_AAA (cod_empleado, id_triple_a) VALUES (301, 1);
INSERT INTO cptcn_causas_bajadefinitiva (id_causa_bajadefinitiva, cod_causa_bajadefinitiva) VALUES (1, 'Baja voluntaria');
INSERT INTO cptcn_bajasdefinitivas (cod_empleado, id_causa, e_levantar_bajadefinitiva) VALUES (302, 1, 100), (304, 1, NULL);
