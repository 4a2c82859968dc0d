-- elraVia: the tiny seed the start needs. Load after schema.sql.
--
-- One company (RFC of a persona moral: 3 letters, yymmdd 010101, homoclave 'AB', check digit '3'
-- by the SAT modulo-11 rule), one branch, one póliza series, a small chart of accounts, and an
-- administrator user whose INCLUYENTE profile is granted every action on the forms that call
-- VOficina.EvaluarAcciones.

INSERT INTO Empresas (Id_Empresa, Nombre, Rfc)
VALUES ('EMP01', 'ELRA VIA SA DE CV', 'EVI010101AB3');

-- Tipo is what Glb_TipoSucursales_Contabilidad selects in pubRellenarCboSucursales.
INSERT INTO Sucursales (Id_Empresa, Id_Sucursal, Nombre, Tipo)
VALUES ('EMP01', '01', 'MATRIZ', 'CONTABILIDAD');

-- 'D' = pólizas de diario; Folio is the last folio used (the next one is 1).
INSERT INTO Series (id_empresa, Serie, Folio)
VALUES ('EMP01', 'D', 0);

-- Chart: three mayors (4 characters, nivel 1, id_mayor = itself, not postable) with postable
-- level-2 children ('.' separator). 1xxx debit nature, 2xxx and 4xxx credit nature.
-- CodigoSAT holds the SAT código agrupador (level 1 for mayors, level 2 for children).
INSERT INTO CuentasCtb (id_empresa, id_cuentactb, id_sucursal, id_mayor, id_cuenta, nombre, nivel,
                        naturaleza, afectable, baja, CodigoSAT, id_Usuario)
VALUES ('EMP01', '1101',    '', '1101', 1, 'CAJA',                   1, 'DEUDORA',   'NO', 'NO', '101',    'ADMIN');
INSERT INTO CuentasCtb (id_empresa, id_cuentactb, id_sucursal, id_mayor, id_cuenta, nombre, nivel,
                        naturaleza, afectable, baja, CodigoSAT, id_Usuario)
VALUES ('EMP01', '1101.01', '', '1101', 2, 'CAJA GENERAL',           2, 'DEUDORA',   'SI', 'NO', '101.01', 'ADMIN');
INSERT INTO CuentasCtb (id_empresa, id_cuentactb, id_sucursal, id_mayor, id_cuenta, nombre, nivel,
                        naturaleza, afectable, baja, CodigoSAT, id_Usuario)
VALUES ('EMP01', '1101.02', '', '1101', 3, 'CAJA CHICA',             2, 'DEUDORA',   'SI', 'NO', '101.01', 'ADMIN');
INSERT INTO CuentasCtb (id_empresa, id_cuentactb, id_sucursal, id_mayor, id_cuenta, nombre, nivel,
                        naturaleza, afectable, baja, CodigoSAT, id_Usuario)
VALUES ('EMP01', '2101',    '', '2101', 4, 'PROVEEDORES',            1, 'ACREEDORA', 'NO', 'NO', '201',    'ADMIN');
INSERT INTO CuentasCtb (id_empresa, id_cuentactb, id_sucursal, id_mayor, id_cuenta, nombre, nivel,
                        naturaleza, afectable, baja, CodigoSAT, id_Usuario)
VALUES ('EMP01', '2101.01', '', '2101', 5, 'PROVEEDORES NACIONALES', 2, 'ACREEDORA', 'SI', 'NO', '201.01', 'ADMIN');
INSERT INTO CuentasCtb (id_empresa, id_cuentactb, id_sucursal, id_mayor, id_cuenta, nombre, nivel,
                        naturaleza, afectable, baja, CodigoSAT, id_Usuario)
VALUES ('EMP01', '4101',    '', '4101', 6, 'VENTAS',                 1, 'ACREEDORA', 'NO', 'NO', '401',    'ADMIN');
INSERT INTO CuentasCtb (id_empresa, id_cuentactb, id_sucursal, id_mayor, id_cuenta, nombre, nivel,
                        naturaleza, afectable, baja, CodigoSAT, id_Usuario)
VALUES ('EMP01', '4101.01', '', '4101', 7, 'VENTAS NACIONALES',      2, 'ACREEDORA', 'SI', 'NO', '401.01', 'ADMIN');

INSERT INTO Perfiles (Id_Perfil, Nombre, TipoPerfil)
VALUES ('ADMIN', 'ADMINISTRADOR', 'INCLUYENTE');

INSERT INTO Usuarios (Id_Usuario, Nombre, Id_Perfil)
VALUES ('ADMIN', 'ADMINISTRADOR', 'ADMIN');

-- Forms that call VOficina.EvaluarAcciones(Me.Name, ...).
INSERT INTO Permisos (Id_Perfil, Forma, Nuevo, Modificar, Consultar, Eliminar)
VALUES ('ADMIN', 'frmAbcAfeContableAlmacen', 1, 1, 1, 1);
INSERT INTO Permisos (Id_Perfil, Forma, Nuevo, Modificar, Consultar, Eliminar)
VALUES ('ADMIN', 'frmAbcDevoluciones', 1, 1, 1, 1);
INSERT INTO Permisos (Id_Perfil, Forma, Nuevo, Modificar, Consultar, Eliminar)
VALUES ('ADMIN', 'eeff_RptFlujoConceptos', 1, 1, 1, 1);
