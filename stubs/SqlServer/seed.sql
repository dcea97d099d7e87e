-- LORDEREL starter data (T-SQL INSERTs only) for the schema in db/LORDEREL.sql.
-- Run once on an empty database: the IDENTITY keys then start at 1, and the rows below
-- refer to each other by those numbers (Clientes.Id 1 -> NoSKU "INS-12000", SKUMaster.Id 1,
-- Req.Id 1 and 2, Pedidos.IdReg 1).
--
-- Log in with usuario "admin" / password "admin". Every key the program asks for
-- (FrmAcceso, ObtenerClave) is "1234".
-- Currency strings are the ones the combos and code compare: "PESOS - MXN" / "DOLAR - USD".
-- Payment weeks (Semanas) are not seeded: create them with "Crear Semanas Anual" before
-- saving a contra-recibo (its week is looked up from FechaProg).

-- ---------------------------------------------------------------------------
-- User and access keys
-- ---------------------------------------------------------------------------
INSERT INTO Usuarios (usuario, password, nivel, Email, Nombre) VALUES ('admin', 'admin', 'ADMINISTRADOR', 'admin@lorderel.local', 'ADMINISTRADOR DEL SISTEMA');

INSERT INTO Claves (Usuario, Clave, Opcion) VALUES ('admin', '1234', 'Acceso a Usuarios');
INSERT INTO Claves (Usuario, Clave, Opcion) VALUES ('admin', '1234', 'Acceso a Control de Accesos');
INSERT INTO Claves (Usuario, Clave, Opcion) VALUES ('admin', '1234', 'Aplicación de Pagos');
INSERT INTO Claves (Usuario, Clave, Opcion) VALUES ('admin', '1234', 'Módulo de Resultados');
INSERT INTO Claves (Usuario, Clave, Opcion) VALUES ('admin', '1234', 'Crear Semanas Anual');
INSERT INTO Claves (Usuario, Clave, Opcion) VALUES ('admin', '1234', 'Contra Recibos');
INSERT INTO Claves (Usuario, Clave, Opcion) VALUES ('admin', '1234', 'Requisiciones');
INSERT INTO Claves (Usuario, Clave, Opcion) VALUES ('admin', '1234', 'Gestión de SKUs');
INSERT INTO Claves (Usuario, Clave, Opcion) VALUES ('admin', '1234', 'Orden de Compra');
INSERT INTO Claves (Usuario, Clave, Opcion) VALUES ('admin', '1234', 'Admin. Compras');
INSERT INTO Claves (Usuario, Clave, Opcion) VALUES ('admin', '1234', 'Pre-Autorizar Requisiciones');
INSERT INTO Claves (Usuario, Clave, Opcion) VALUES ('admin', '1234', 'Autorizar Requisiciones');

-- ---------------------------------------------------------------------------
-- Catalogues
-- ---------------------------------------------------------------------------
INSERT INTO Proveedores (RazonSoc, Calle, Numero, Colonia, Estado, CodPos, TelUno, email1, email2, Plazo)
VALUES ('SUMINISTROS INDUSTRIALES DEMO SA DE CV', 'AV. DE LAS INDUSTRIAS', '450', 'INDUSTRIAL', 'NUEVO LEON', '64000', '555 020 0200', 'ventas.suministros@lorderel.local', 'cobranza.suministros@lorderel.local', 30);

INSERT INTO Clientes (RazonSoc, Calle, Numero, Colonia, Ciudad, CodPos, Estado, Telefono1)
VALUES ('CLIENTE DEMO SA DE CV', 'BLVD. CENTRAL', '1200', 'CENTRO', 'MONTERREY', '64010', 'NUEVO LEON', '555 030 0300');

-- Nombre and Departamento must not contain "-" (the Solicitante combo shows "Nombre-Departamento").
INSERT INTO Departamentos (Nombre, Departamento, email) VALUES ('JUAN PEREZ', 'MANTENIMIENTO', 'mantenimiento@lorderel.local');
INSERT INTO Departamentos (Nombre, Departamento, email) VALUES ('ANA LOPEZ', 'PRODUCCION', 'produccion@lorderel.local');
INSERT INTO Departamentos (Nombre, Departamento, email) VALUES ('CARLOS RUIZ', 'COMPRAS', 'compras@lorderel.local');

INSERT INTO Articulos (Codigo, Descripcion, UDM, UdmC, UdmV, PrecioC, PrecioV, PiezasUni, Proveedor1, Proveedor2)
VALUES ('TUB-001', 'TUBO PVC 2 PULG', 'PZA', 'PZA', 'PZA', 150.00, 150.00, 1, 'SUMINISTROS INDUSTRIALES DEMO SA DE CV', '');
INSERT INTO Articulos (Codigo, Descripcion, UDM, UdmC, UdmV, PrecioC, PrecioV, PiezasUni, Proveedor1, Proveedor2)
VALUES ('CAB-002', 'CABLE CALIBRE 12 ROLLO 100 M', 'ROL', 'ROL', 'ROL', 1200.00, 1200.00, 1, 'SUMINISTROS INDUSTRIALES DEMO SA DE CV', '');
INSERT INTO Articulos (Codigo, Descripcion, UDM, UdmC, UdmV, PrecioC, PrecioV, PiezasUni, Proveedor1, Proveedor2)
VALUES ('GUA-003', 'GUANTES DE CARNAZA', 'PAR', 'PAR', 'PAR', 85.00, 85.00, 1, 'SUMINISTROS INDUSTRIALES DEMO SA DE CV', '');

-- Propietario values are the ones FrmAplicarP filters on. Banco and Cuenta without spaces.
INSERT INTO Bancos (Banco, Cuenta, Moneda, Propietario) VALUES ('BANORTE', '0101010101', 'PESOS - MXN', 'INSTALACIONES');
INSERT INTO Bancos (Banco, Cuenta, Moneda, Propietario) VALUES ('BANORTE', '0101010199', 'DOLAR - USD', 'INSTALACIONES');
INSERT INTO Bancos (Banco, Cuenta, Moneda, Propietario) VALUES ('BBVA', '0202020202', 'PESOS - MXN', 'MAQUINADOS');
INSERT INTO Bancos (Banco, Cuenta, Moneda, Propietario) VALUES ('BBVA', '0202020299', 'DOLAR - USD', 'MAQUINADOS');

-- The OC format is chosen by the ship-to text containing "FENLEVEX - MEXICO" (or "FENLEVEX - USA").
INSERT INTO Compradores (Comprador, Empresa, Direccion, Ciudad, Cp, Telefono)
VALUES ('COMPRAS MEXICO', 'FENLEVEX S DE RL DE CV', 'FENLEVEX - MEXICO, AV. INDUSTRIAL 100, PARQUE INDUSTRIAL NORTE', 'APODACA, N.L.', '66600', '555 010 0100');
INSERT INTO Compradores (Comprador, Empresa, Direccion, Ciudad, Cp, Telefono)
VALUES ('COMPRAS USA', 'FENLEVEX LLC', 'FENLEVEX - USA, 200 INDUSTRIAL PKWY', 'LAREDO, TX', '78045', '555 010 0101');

-- Keys looked up by the code: AutRequisicion, Instalaciones, Maquinados, General.
INSERT INTO Buzones (Depto, Buzones) VALUES ('AutRequisicion', 'autorizaciones@lorderel.local');
INSERT INTO Buzones (Depto, Buzones) VALUES ('Instalaciones', 'instalaciones@lorderel.local');
INSERT INTO Buzones (Depto, Buzones) VALUES ('Maquinados', 'maquinados@lorderel.local');
INSERT INTO Buzones (Depto, Buzones) VALUES ('General', 'general@lorderel.local');

INSERT INTO CatRechazos (Concepto) VALUES ('PRECIO ELEVADO');
INSERT INTO CatRechazos (Concepto) VALUES ('SIN PRESUPUESTO');
INSERT INTO CatRechazos (Concepto) VALUES ('NO REQUERIDO');

INSERT INTO CatMetodoEnv (Concepto) VALUES ('PAQUETERIA');
INSERT INTO CatMetodoEnv (Concepto) VALUES ('ENTREGA EN PLANTA');
INSERT INTO CatMetodoEnv (Concepto) VALUES ('RECOGE COMPRADOR');

INSERT INTO TipoReq (Tipos) VALUES ('MATERIALES');
INSERT INTO TipoReq (Tipos) VALUES ('SERVICIOS');
INSERT INTO TipoReq (Tipos) VALUES ('HERRAMIENTAS');

-- An older exchange rate: weekends use the newest stored row, weekdays ask Banxico for today's.
INSERT INTO TipoCambio (FechaAct, Mes, TC, FechaFix) VALUES ('2026-01-02', 'enero', 17.2500, '2026-01-02');

INSERT INTO CotizacionMaster (NoCot, Cliente) VALUES (1001, 'CLIENTE DEMO SA DE CV');

-- ---------------------------------------------------------------------------
-- An open SKU (Id 1) with a budget. INSTALACIONES: budget = 50% of the client order total,
-- PrcIns 100 / PrcMaq 0. Utilizado = the two authorised requisitions below.
-- ---------------------------------------------------------------------------
INSERT INTO SKUMaster (NoReg, Capturo, Cliente, Direccion, Responsable, Proyecto, NoCotizacion, NoOrdenC, TipoSKU, MonedaSKU, NoSKU, Aplicacion,
    Presupuesto, Utilizado, Disponible, EstatusSKU, PrcIva, MonedaOC, Subtotal, Iva, Total, Notas, PrcIns, PrcMaq, Requisitor, Consecutivo, NoFactura, FechaFac)
VALUES (1, 'admin', 'CLIENTE DEMO SA DE CV', 'BLVD. CENTRAL 1200 COL. CENTRO MONTERREY, NUEVO LEON CP 64010 555 030 0300', 'JUAN PEREZ', 'INSTALACION ELECTRICA NAVE 1', '1001', 'OC-CLI-0001', 'INSTALACIONES', 'PESOS - MXN', 'INS-12000', 'MEXICO',
    58000.00, 4524.00, 53476.00, 'ABIERTO', 0.16, 'PESOS - MXN', 100000.00, 16000.00, 116000.00, 'SKU DE DEMOSTRACION', 100, 0, 'JUAN PEREZ', 2000, '', '');

INSERT INTO SKUDetalle (IdSKU, NoRegSKU, Linea, Codigo, Descripcion, Udm, Cantidad, Precio, Importe)
VALUES (1, 1, 1, 'SRV-INST', 'INSTALACION ELECTRICA NAVE 1', 'SERV', 1, 100000.00, 100000.00);

-- ---------------------------------------------------------------------------
-- Requisitions: No. 1 already ordered (OC 1, received), No. 2 authorised and free to order
-- (frmPedidos > Requisiciones autorizadas, same supplier).
-- ---------------------------------------------------------------------------
INSERT INTO Req (NoReq, Capturo, Estatus, Proveedor, Solicitante, Depto, TipoReq, CargoA, NoSKU, Presupuesto, Disponible, Cliente, MonedaSKU, Prioridad, Moneda,
    SubTotal, PrcIVA, Iva, Total, TC, Notas, NombreAut, CboAut, AprobSKU, NoOC, EstatusOC, Ordenada)
VALUES (1, 'admin', 'AUTORIZADA', 'SUMINISTROS INDUSTRIALES DEMO SA DE CV', 'JUAN PEREZ', 'MANTENIMIENTO', 'MATERIALES', 'MANTENIMIENTO', 'INS-12000', 58000.00, 56260.00, 'CLIENTE DEMO SA DE CV', 'MXN', 'REGULAR', 'PESOS - MXN',
    1500.00, 0.16, 240.00, 1740.00, 17.2500, '', 'admin', 'SI', 'PERMITIDA', '1', 'RECEPCIONADA', 1);
INSERT INTO ReqDet (IdReq, NoReq, Linea, Codigo, Descripcion, UDM, Cantidad, Precio, Importe, Prioridad, TipoMov)
VALUES (1, 1, 1, 'TUB-001', 'TUBO PVC 2 PULG', 'PZA', 10, 150.00, 1500.00, 'REGULAR', 'ORDENAR');

INSERT INTO Req (NoReq, Capturo, Estatus, Proveedor, Solicitante, Depto, TipoReq, CargoA, NoSKU, Presupuesto, Disponible, Cliente, MonedaSKU, Prioridad, Moneda,
    SubTotal, PrcIVA, Iva, Total, TC, Notas, NombreAut, CboAut, AprobSKU, Ordenada)
VALUES (2, 'admin', 'AUTORIZADA', 'SUMINISTROS INDUSTRIALES DEMO SA DE CV', 'ANA LOPEZ', 'PRODUCCION', 'MATERIALES', 'PRODUCCION', 'INS-12000', 58000.00, 53476.00, 'CLIENTE DEMO SA DE CV', 'MXN', 'REGULAR', 'PESOS - MXN',
    2400.00, 0.16, 384.00, 2784.00, 17.2500, '', 'admin', 'SI', 'PERMITIDA', 0);
INSERT INTO ReqDet (IdReq, NoReq, Linea, Codigo, Descripcion, UDM, Cantidad, Precio, Importe, Prioridad, TipoMov)
VALUES (2, 2, 1, 'CAB-002', 'CABLE CALIBRE 12 ROLLO 100 M', 'ROL', 2, 1200.00, 2400.00, 'REGULAR', 'ORDENAR');

-- ---------------------------------------------------------------------------
-- Purchase order 1 (IdReg 1) for requisition 1, already received.
-- ---------------------------------------------------------------------------
INSERT INTO Pedidos (NoPedido, Capturo, NoReq, Estatus, Proveedor, Direccion, EnviarA, DireccionEnv, Atencion, MetodoEnv, Obs, PrcIva, Moneda, Subtotal, Iva, Total, Notas, NoSKU, ClienteSKU)
VALUES (1, 'admin', '1', 'RECEPCIONADA', 'SUMINISTROS INDUSTRIALES DEMO SA DE CV', 'AV. DE LAS INDUSTRIAS 450 COL. INDUSTRIAL NUEVO LEON, CP 64000 555 020 0200', 'COMPRAS MEXICO',
    'FENLEVEX S DE RL DE CV FENLEVEX - MEXICO, AV. INDUSTRIAL 100, PARQUE INDUSTRIAL NORTE APODACA, N.L., 66600 555 010 0100', 'VENTAS', 'PAQUETERIA', '', 0.16, 'PESOS - MXN', 1500.00, 240.00, 1740.00, '', 'INS-12000', 'CLIENTE DEMO SA DE CV');
INSERT INTO PedidosDet (IdPedido, NoPedido, Linea, Codigo, Descripcion, Udm, Cantidad, Precio, Importe, PorRecibir, PrecioCIva, Email, NoDoc)
VALUES (1, 1, 1, 'TUB-001', 'TUBO PVC 2 PULG', 'PZA', 10, 150.00, 1500.00, 0, 1740.00, 'mantenimiento@lorderel.local', 0);

-- Reception of OC 1 with the invoice of the supplier, free for a contra-recibo of Tipo INSTALACIONES.
INSERT INTO RecepPed (NoPedido, NoSKU, NoFactura, FechaFac, Total, Moneda, Proveedor, EstatusCR)
VALUES (1, 'INS-12000', 'FAC-1001', GETDATE(), 1740.00, 'PESOS - MXN', 'SUMINISTROS INDUSTRIALES DEMO SA DE CV', 'DISPONIBLE');
