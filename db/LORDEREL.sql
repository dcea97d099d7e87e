-- LORDEREL database schema (SQL Server / T-SQL).
-- Built from the SQL the program sends (src/*.vb), the code is the authority.
-- Plain form on purpose: every statement ends with a semicolon, no batch separators, no database switch, no schema prefix,
-- no constraints other than PRIMARY KEY and DEFAULT.
--
-- Conventions
--  * Every table has an int IDENTITY(1,1) PRIMARY KEY (named as the code names it:
--    Id, IdReg, id, ID). Semanas is the exception: FrmSemanas inserts IdSemana itself.
--  * The "New" buttons insert only Capturo and the document number, and later loads read
--    every column straight into .Text / .Value, so text columns are NOT NULL DEFAULT empty string,
--    numbers NOT NULL DEFAULT 0 and dates that are read into a DateTimePicker DEFAULT GETDATE().
--  * Money, amounts, quantities and percentages are decimal(18,2). PrcIva holds a fraction
--    (0, 0.08, 0.16), PrcIns / PrcMaq hold 0..100. The exchange rate TC is decimal(18,4).
--  * Columns filled from free TextBoxes and written back as typed text (Req.NoOC, FechaOC,
--    FechaRecep, DiasTrans, ..., SKUMaster.FechaFac) are nvarchar.
--  * Column order matters where the code reads SELECT * by position:
--    SKUDetalle, CxPagDet, PedidosDet.
--  * Currency strings used by the code: "PESOS - MXN" and "DOLAR - USD"
--    (Req.MonedaSKU holds the short form "MXN" / "USD").

-- ---------------------------------------------------------------------------
-- Security
-- ---------------------------------------------------------------------------

-- FrmLogin: select * from Usuarios where usuario=@usuario and password=@password
-- (case-sensitive compare done by COLLATE in the query), reads usuario, nivel, Email, Nombre.
CREATE TABLE Usuarios (
    Id int IDENTITY(1,1) PRIMARY KEY,
    usuario nvarchar(50) NOT NULL DEFAULT '',
    password nvarchar(50) NOT NULL DEFAULT '',
    nivel nvarchar(50) NOT NULL DEFAULT '',
    Email nvarchar(100) NOT NULL DEFAULT '',
    Nombre nvarchar(100) NOT NULL DEFAULT ''
);

-- Module1.ObtenerClave(Opcion, Clave) and FrmAcceso, DLookup("Usuario","Claves","Clave=... and Opcion=...").
CREATE TABLE Claves (
    Id int IDENTITY(1,1) PRIMARY KEY,
    Usuario nvarchar(50) NOT NULL DEFAULT '',
    Clave nvarchar(50) NOT NULL DEFAULT '',
    Opcion nvarchar(100) NOT NULL DEFAULT ''
);

-- Log written by Module1.CreaBitacora(Usuario, Modulo, Accion, Detalle).
CREATE TABLE Bitacora (
    Id int IDENTITY(1,1) PRIMARY KEY,
    Fecha datetime NOT NULL DEFAULT GETDATE(),
    Usuario nvarchar(50) NOT NULL DEFAULT '',
    Modulo nvarchar(100) NOT NULL DEFAULT '',
    Accion nvarchar(100) NOT NULL DEFAULT '',
    Detalle nvarchar(1000) NOT NULL DEFAULT ''
);

-- ---------------------------------------------------------------------------
-- Catalogues
-- ---------------------------------------------------------------------------

-- RazonSoc is the key the code looks suppliers up by, Plazo = payment term in days
-- (DLookupNum, added to today"s date in FrmContraRec).
CREATE TABLE Proveedores (
    Id int IDENTITY(1,1) PRIMARY KEY,
    RazonSoc nvarchar(150) NOT NULL DEFAULT '',
    Calle nvarchar(150) NOT NULL DEFAULT '',
    Numero nvarchar(20) NOT NULL DEFAULT '',
    Colonia nvarchar(100) NOT NULL DEFAULT '',
    Estado nvarchar(100) NOT NULL DEFAULT '',
    CodPos nvarchar(10) NOT NULL DEFAULT '',
    TelUno nvarchar(50) NOT NULL DEFAULT '',
    email1 nvarchar(100) NOT NULL DEFAULT '',
    email2 nvarchar(100) NOT NULL DEFAULT '',
    Plazo int NOT NULL DEFAULT 0
);

-- Id is part of each new NoSKU ("INS-" & Clientes.Id & Consecutivo).
CREATE TABLE Clientes (
    Id int IDENTITY(1,1) PRIMARY KEY,
    RazonSoc nvarchar(150) NOT NULL DEFAULT '',
    Calle nvarchar(150) NOT NULL DEFAULT '',
    Numero nvarchar(20) NOT NULL DEFAULT '',
    Colonia nvarchar(100) NOT NULL DEFAULT '',
    Ciudad nvarchar(100) NOT NULL DEFAULT '',
    CodPos nvarchar(10) NOT NULL DEFAULT '',
    Estado nvarchar(100) NOT NULL DEFAULT '',
    Telefono1 nvarchar(50) NOT NULL DEFAULT ''
);

-- Articles belong to a supplier through Proveedor1 or Proveedor2 (= Proveedores.RazonSoc).
-- When UdmC <> UdmV, frmPedidos divides the price by CInt(PiezasUni): default 1, not 0.
CREATE TABLE Articulos (
    Id int IDENTITY(1,1) PRIMARY KEY,
    Codigo nvarchar(50) NOT NULL DEFAULT '',
    Descripcion nvarchar(250) NOT NULL DEFAULT '',
    UDM nvarchar(20) NOT NULL DEFAULT '',
    UdmC nvarchar(20) NOT NULL DEFAULT '',
    UdmV nvarchar(20) NOT NULL DEFAULT '',
    PrecioC decimal(18,2) NOT NULL DEFAULT 0,
    PrecioV decimal(18,2) NOT NULL DEFAULT 0,
    PiezasUni int NOT NULL DEFAULT 1,
    Proveedor1 nvarchar(150) NOT NULL DEFAULT '',
    Proveedor2 nvarchar(150) NOT NULL DEFAULT ''
);

-- Requesters: Solicitante combo shows "Nombre-Departamento", email gets the notices.
CREATE TABLE Departamentos (
    Id int IDENTITY(1,1) PRIMARY KEY,
    Nombre nvarchar(100) NOT NULL DEFAULT '',
    Departamento nvarchar(100) NOT NULL DEFAULT '',
    email nvarchar(100) NOT NULL DEFAULT ''
);

-- Mailboxes by key: Depto = "AutRequisicion", "Instalaciones", "Maquinados", "General".
CREATE TABLE Buzones (
    Id int IDENTITY(1,1) PRIMARY KEY,
    Depto nvarchar(50) NOT NULL DEFAULT '',
    Buzones nvarchar(500) NOT NULL DEFAULT ''
);

-- FrmAplicarP lists CONCAT(Banco," ",Cuenta," ",Moneda) WHERE Propietario="INSTALACIONES" / "MAQUINADOS"
-- and splits the text on spaces: Banco and Cuenta must not contain spaces.
CREATE TABLE Bancos (
    Id int IDENTITY(1,1) PRIMARY KEY,
    Banco nvarchar(50) NOT NULL DEFAULT '',
    Cuenta nvarchar(50) NOT NULL DEFAULT '',
    Moneda nvarchar(20) NOT NULL DEFAULT '',
    Propietario nvarchar(20) NOT NULL DEFAULT ''
);

-- Buyers / ship-to (frmPedidos EnviarA). DireccionEnv = Empresa + Direccion + ..., the OC format
-- is chosen by DireccionEnv containing "FENLEVEX - MEXICO" or "FENLEVEX - USA".
-- Firma: signature image written by FrmFirmaBuyers (UPDATE Compradores SET Firma=@Foto WHERE ID=@ID).
CREATE TABLE Compradores (
    ID int IDENTITY(1,1) PRIMARY KEY,
    Comprador nvarchar(100) NOT NULL DEFAULT '',
    Empresa nvarchar(150) NOT NULL DEFAULT '',
    Direccion nvarchar(250) NOT NULL DEFAULT '',
    Ciudad nvarchar(100) NOT NULL DEFAULT '',
    Cp nvarchar(10) NOT NULL DEFAULT '',
    Telefono nvarchar(50) NOT NULL DEFAULT '',
    Firma varbinary(max) NULL
);

-- Client quotations offered for SKUMaster.NoCotizacion (WHERE Cliente = Clientes.RazonSoc).
CREATE TABLE CotizacionMaster (
    Id int IDENTITY(1,1) PRIMARY KEY,
    NoCot int NOT NULL DEFAULT 0,
    Cliente nvarchar(150) NOT NULL DEFAULT ''
);

CREATE TABLE CatRechazos (
    Id int IDENTITY(1,1) PRIMARY KEY,
    Concepto nvarchar(100) NOT NULL DEFAULT ''
);

CREATE TABLE CatMetodoEnv (
    Id int IDENTITY(1,1) PRIMARY KEY,
    Concepto nvarchar(100) NOT NULL DEFAULT ''
);

CREATE TABLE TipoReq (
    Id int IDENTITY(1,1) PRIMARY KEY,
    Tipos nvarchar(100) NOT NULL DEFAULT ''
);

-- Payment weeks. FrmSemanas: truncate table Semanas, then
-- INSERT INTO Semanas (IdSemana, Desde, Hasta, Periodo) VALUES (1..53, ...): IdSemana is given, not IDENTITY.
CREATE TABLE Semanas (
    IdSemana int NOT NULL PRIMARY KEY,
    Desde date NOT NULL,
    Hasta date NOT NULL,
    Periodo int NOT NULL DEFAULT 0
);

-- Daily exchange rate (ObtieneTCDOF): FechaAct = CAST(GETDATE() AS DATE), FechaFix may be 0001-01-01.
CREATE TABLE TipoCambio (
    Id int IDENTITY(1,1) PRIMARY KEY,
    FechaAct date NOT NULL,
    Mes nvarchar(20) NOT NULL DEFAULT '',
    TC decimal(18,4) NOT NULL DEFAULT 0,
    FechaFix date NULL
);

-- ---------------------------------------------------------------------------
-- SKUs (project budgets)
-- ---------------------------------------------------------------------------

-- TipoSKU: INSTALACIONES / MAQUINADOS / GENERAL, NoSKU prefix INS- / MAQ- / GEN-.
-- EstatusSKU: ABIERTO / CERRADO. Aplicacion: MEXICO / USA.
-- NoFactura / FechaFac are shown in read-only TextBoxes (written by FrmCloseSKU), so text.
CREATE TABLE SKUMaster (
    Id int IDENTITY(1,1) PRIMARY KEY,
    NoReg int NOT NULL DEFAULT 0,
    Capturo nvarchar(50) NOT NULL DEFAULT '',
    Fecha date NOT NULL DEFAULT GETDATE(),
    FechaEnt date NOT NULL DEFAULT GETDATE(),
    Cliente nvarchar(150) NOT NULL DEFAULT '',
    Direccion nvarchar(500) NOT NULL DEFAULT '',
    Responsable nvarchar(100) NOT NULL DEFAULT '',
    Proyecto nvarchar(250) NOT NULL DEFAULT '',
    NoCotizacion nvarchar(50) NOT NULL DEFAULT '',
    NoOrdenC nvarchar(50) NOT NULL DEFAULT '',
    TipoSKU nvarchar(20) NOT NULL DEFAULT '',
    MonedaSKU nvarchar(20) NOT NULL DEFAULT '',
    NoSKU nvarchar(50) NOT NULL DEFAULT '',
    Aplicacion nvarchar(20) NOT NULL DEFAULT '',
    Presupuesto decimal(18,2) NOT NULL DEFAULT 0,
    Utilizado decimal(18,2) NOT NULL DEFAULT 0,
    Disponible decimal(18,2) NOT NULL DEFAULT 0,
    EstatusSKU nvarchar(20) NOT NULL DEFAULT '',
    PrcIva decimal(18,2) NOT NULL DEFAULT 0,
    MonedaOC nvarchar(20) NOT NULL DEFAULT '',
    Subtotal decimal(18,2) NOT NULL DEFAULT 0,
    Iva decimal(18,2) NOT NULL DEFAULT 0,
    Total decimal(18,2) NOT NULL DEFAULT 0,
    Notas nvarchar(1000) NOT NULL DEFAULT '',
    PrcIns decimal(18,2) NOT NULL DEFAULT 0,
    PrcMaq decimal(18,2) NOT NULL DEFAULT 0,
    Requisitor nvarchar(100) NOT NULL DEFAULT '',
    Consecutivo int NOT NULL DEFAULT 0,
    NoFactura nvarchar(50) NOT NULL DEFAULT '',
    FechaFac nvarchar(30) NOT NULL DEFAULT ''
);

-- Column order fixed: FrmSKUs hides positions 0-2 and titles 3-9 (Linea .. Importe).
CREATE TABLE SKUDetalle (
    Id int IDENTITY(1,1) PRIMARY KEY,
    IdSKU int NOT NULL DEFAULT 0,
    NoRegSKU int NOT NULL DEFAULT 0,
    Linea int NOT NULL DEFAULT 0,
    Codigo nvarchar(50) NOT NULL DEFAULT '',
    Descripcion nvarchar(250) NOT NULL DEFAULT '',
    Udm nvarchar(20) NOT NULL DEFAULT '',
    Cantidad decimal(18,2) NOT NULL DEFAULT 0,
    Precio decimal(18,2) NOT NULL DEFAULT 0,
    Importe decimal(18,2) NOT NULL DEFAULT 0
);

-- ---------------------------------------------------------------------------
-- Requisitions
-- ---------------------------------------------------------------------------

-- Estatus: PENDIENTE / COTIZADA / LIBERADA / PRE-AUTORIZADA / AUTORIZADA / RECHAZADA.
-- NoOC, FechaOC, EstatusOC, NoRecep, FechaRecep, DiasTrans come from TextBoxes (saved as typed,
-- often "") and frmPedidos writes NoOc="<n>", FechaOC="<Date in the user culture>", Ordenada=1.
-- PrcIVA is a fraction (0 / 0.08 / 0.16), MonedaSKU is "MXN" / "USD".
CREATE TABLE Req (
    Id int IDENTITY(1,1) PRIMARY KEY,
    NoReq int NOT NULL DEFAULT 0,
    Capturo nvarchar(50) NOT NULL DEFAULT '',
    Estatus nvarchar(30) NOT NULL DEFAULT '',
    Fecha date NOT NULL DEFAULT GETDATE(),
    Proveedor nvarchar(150) NOT NULL DEFAULT '',
    Solicitante nvarchar(100) NOT NULL DEFAULT '',
    Depto nvarchar(100) NOT NULL DEFAULT '',
    TipoReq nvarchar(100) NOT NULL DEFAULT '',
    CargoA nvarchar(100) NOT NULL DEFAULT '',
    NoSKU nvarchar(50) NOT NULL DEFAULT '',
    Presupuesto decimal(18,2) NOT NULL DEFAULT 0,
    Disponible decimal(18,2) NOT NULL DEFAULT 0,
    Cliente nvarchar(150) NOT NULL DEFAULT '',
    MonedaSKU nvarchar(20) NOT NULL DEFAULT '',
    Prioridad nvarchar(20) NOT NULL DEFAULT '',
    Moneda nvarchar(20) NOT NULL DEFAULT '',
    SubTotal decimal(18,2) NOT NULL DEFAULT 0,
    PrcIVA decimal(18,2) NOT NULL DEFAULT 0,
    Iva decimal(18,2) NOT NULL DEFAULT 0,
    Total decimal(18,2) NOT NULL DEFAULT 0,
    TC decimal(18,4) NOT NULL DEFAULT 0,
    Notas nvarchar(1000) NOT NULL DEFAULT '',
    NombrePre nvarchar(50) NOT NULL DEFAULT '',
    CboPre nvarchar(5) NOT NULL DEFAULT '',
    MotivoPre nvarchar(100) NOT NULL DEFAULT '',
    NombreAut nvarchar(50) NOT NULL DEFAULT '',
    CboAut nvarchar(5) NOT NULL DEFAULT '',
    MotivoAut nvarchar(100) NOT NULL DEFAULT '',
    AprobSKU nvarchar(20) NOT NULL DEFAULT '',
    NoOC nvarchar(20) NOT NULL DEFAULT '',
    FechaOC nvarchar(40) NOT NULL DEFAULT '',
    EstatusOC nvarchar(30) NOT NULL DEFAULT '',
    NoRecep nvarchar(20) NOT NULL DEFAULT '',
    FechaRecep nvarchar(40) NOT NULL DEFAULT '',
    DiasTrans nvarchar(20) NOT NULL DEFAULT '',
    Ordenada bit NOT NULL DEFAULT 0
);

-- Read by name: Id, Linea, Codigo, Descripcion, UDM, Cantidad, Precio, Importe, Prioridad, TipoMov.
CREATE TABLE ReqDet (
    Id int IDENTITY(1,1) PRIMARY KEY,
    IdReq int NOT NULL DEFAULT 0,
    NoReq int NOT NULL DEFAULT 0,
    Linea int NOT NULL DEFAULT 0,
    Codigo nvarchar(50) NOT NULL DEFAULT '',
    Descripcion nvarchar(250) NOT NULL DEFAULT '',
    UDM nvarchar(20) NOT NULL DEFAULT '',
    Cantidad decimal(18,2) NOT NULL DEFAULT 0,
    Precio decimal(18,2) NOT NULL DEFAULT 0,
    Importe decimal(18,2) NOT NULL DEFAULT 0,
    Prioridad nvarchar(20) NOT NULL DEFAULT '',
    TipoMov nvarchar(20) NOT NULL DEFAULT ''
);

-- ---------------------------------------------------------------------------
-- Purchase orders and receptions
-- ---------------------------------------------------------------------------

-- Estatus: ABIERTA / ENVIADO MAIL / RECEPCIONADA / RECEPCIONADA PARCIAL / CANCELADA.
-- NoReq is a comma list of requisition numbers ("12, 15").
CREATE TABLE Pedidos (
    IdReg int IDENTITY(1,1) PRIMARY KEY,
    NoPedido int NOT NULL DEFAULT 0,
    Capturo nvarchar(50) NOT NULL DEFAULT '',
    NoReq nvarchar(200) NOT NULL DEFAULT '',
    Estatus nvarchar(30) NOT NULL DEFAULT '',
    Fecha date NOT NULL DEFAULT GETDATE(),
    FechaEnt date NOT NULL DEFAULT GETDATE(),
    Proveedor nvarchar(150) NOT NULL DEFAULT '',
    Direccion nvarchar(500) NOT NULL DEFAULT '',
    EnviarA nvarchar(100) NOT NULL DEFAULT '',
    DireccionEnv nvarchar(500) NOT NULL DEFAULT '',
    Atencion nvarchar(100) NOT NULL DEFAULT '',
    MetodoEnv nvarchar(100) NOT NULL DEFAULT '',
    Obs nvarchar(1000) NOT NULL DEFAULT '',
    PrcIva decimal(18,2) NOT NULL DEFAULT 0,
    Moneda nvarchar(20) NOT NULL DEFAULT '',
    Subtotal decimal(18,2) NOT NULL DEFAULT 0,
    Iva decimal(18,2) NOT NULL DEFAULT 0,
    Total decimal(18,2) NOT NULL DEFAULT 0,
    Notas nvarchar(1000) NOT NULL DEFAULT '',
    NoSKU nvarchar(50) NOT NULL DEFAULT '',
    ClienteSKU nvarchar(150) NOT NULL DEFAULT ''
);

-- Column order fixed: frmPedidos hides positions 0-2 and 10-14, titles 3-9 (Linea .. Importe).
-- Email = requester mailbox (btnMailReq), NoDoc / FechaPago are set by FrmAplicarP when the
-- contra-recibo that holds this order is paid (they feed VwResumenPedidos).
CREATE TABLE PedidosDet (
    Id int IDENTITY(1,1) PRIMARY KEY,
    IdPedido int NOT NULL DEFAULT 0,
    NoPedido int NOT NULL DEFAULT 0,
    Linea int NOT NULL DEFAULT 0,
    Codigo nvarchar(50) NOT NULL DEFAULT '',
    Descripcion nvarchar(250) NOT NULL DEFAULT '',
    Udm nvarchar(20) NOT NULL DEFAULT '',
    Cantidad decimal(18,2) NOT NULL DEFAULT 0,
    Precio decimal(18,2) NOT NULL DEFAULT 0,
    Importe decimal(18,2) NOT NULL DEFAULT 0,
    PorRecibir decimal(18,2) NOT NULL DEFAULT 0,
    PrecioCIva decimal(18,2) NOT NULL DEFAULT 0,
    Email nvarchar(100) NOT NULL DEFAULT '',
    NoDoc int NOT NULL DEFAULT 0,
    FechaPago date NULL
);

-- Receptions with the invoice of the supplier, EstatusCR: DISPONIBLE (free for a contra-recibo) / PROCESADO.
-- FrmContraRec joins RecepPed.NoPedido = Pedidos.NoPedido, NoSKU prefix must match the CR Tipo.
CREATE TABLE RecepPed (
    Id int IDENTITY(1,1) PRIMARY KEY,
    NoPedido int NOT NULL DEFAULT 0,
    NoSKU nvarchar(50) NOT NULL DEFAULT '',
    Fecha date NOT NULL DEFAULT GETDATE(),
    NoFactura nvarchar(50) NOT NULL DEFAULT '',
    FechaFac date NULL,
    Total decimal(18,2) NOT NULL DEFAULT 0,
    Moneda nvarchar(20) NOT NULL DEFAULT '',
    Proveedor nvarchar(150) NOT NULL DEFAULT '',
    EstatusCR nvarchar(20) NOT NULL DEFAULT 'DISPONIBLE'
);

-- ---------------------------------------------------------------------------
-- Payables (contra-recibos)
-- ---------------------------------------------------------------------------

-- Tipo: INSTALACIONES / MAQUINADOS / GENERAL. Estatus: EN CAPTURA... / PROGRAMADO / PAGADO.
-- Fecha and FechaProg are read into DateTimePickers even for a row that only got
-- (Capturo, NoDoc) from the New button, hence DEFAULT GETDATE(). FechaPago stays NULL until paid.
CREATE TABLE CxPag (
    IdReg int IDENTITY(1,1) PRIMARY KEY,
    Capturo nvarchar(50) NOT NULL DEFAULT '',
    NoDoc int NOT NULL DEFAULT 0,
    Fecha date NOT NULL DEFAULT GETDATE(),
    Tipo nvarchar(20) NOT NULL DEFAULT '',
    Proveedor nvarchar(150) NOT NULL DEFAULT '',
    FechaProg date NOT NULL DEFAULT GETDATE(),
    Semana int NOT NULL DEFAULT 0,
    Elaboro nvarchar(50) NOT NULL DEFAULT '',
    Estatus nvarchar(30) NOT NULL DEFAULT '',
    Facturas nvarchar(1000) NOT NULL DEFAULT '',
    SKUs nvarchar(1000) NOT NULL DEFAULT '',
    NumFacts int NOT NULL DEFAULT 0,
    TotalDoc decimal(18,2) NOT NULL DEFAULT 0,
    TotalMaq decimal(18,2) NOT NULL DEFAULT 0,
    TotalIns decimal(18,2) NOT NULL DEFAULT 0,
    Moneda nvarchar(20) NOT NULL DEFAULT '',
    Notas nvarchar(1000) NOT NULL DEFAULT '',
    Pagado bit NOT NULL DEFAULT 0,
    FechaPago date NULL,
    Aplico nvarchar(50) NOT NULL DEFAULT '',
    BancoIns nvarchar(50) NOT NULL DEFAULT '',
    CuentaIns nvarchar(50) NOT NULL DEFAULT '',
    RefBancIns nvarchar(100) NOT NULL DEFAULT '',
    PagoIns decimal(18,2) NOT NULL DEFAULT 0,
    BancoMaq nvarchar(50) NOT NULL DEFAULT '',
    CuentaMaq nvarchar(50) NOT NULL DEFAULT '',
    RefBancMaq nvarchar(100) NOT NULL DEFAULT '',
    PagoMaq decimal(18,2) NOT NULL DEFAULT 0
);

-- Column order fixed: FrmContraRec hides positions 0-2 and titles 3-12
-- (Linea, NoOC, FechaOC, NoSKU, FechaRec, NoFactura, FechaFac, Proveedor, TotalFac, Moneda).
-- NoOC = Pedidos.NoPedido. The dates are inserted as NULL when the source has none.
CREATE TABLE CxPagDet (
    id int IDENTITY(1,1) PRIMARY KEY,
    IdDoc int NOT NULL DEFAULT 0,
    NoDoc int NOT NULL DEFAULT 0,
    Linea int NOT NULL DEFAULT 0,
    NoOC int NOT NULL DEFAULT 0,
    FechaOC date NULL,
    NoSKU nvarchar(50) NOT NULL DEFAULT '',
    FechaRec date NULL,
    NoFactura nvarchar(50) NOT NULL DEFAULT '',
    FechaFac date NULL,
    Proveedor nvarchar(150) NOT NULL DEFAULT '',
    TotalFac decimal(18,2) NOT NULL DEFAULT 0,
    Moneda nvarchar(20) NOT NULL DEFAULT ''
);

-- ---------------------------------------------------------------------------
-- Views
-- ---------------------------------------------------------------------------

-- Paid documents broken down by the order lines they paid, with the requester department.
-- FrmGastosGral"s criteria filter on NoDoc, Pagado, FechaPago, Tipo, Proveedor, Facturas, SKUs,
-- Moneda, BancoIns, CuentaIns, BancoMaq, CuentaMaq (all CxPag columns, one name each here),
-- RptEgresosDep ("EGRESOS-DEPTO": SELECT * FROM VwResumenPedidos WHERE ...) lists Depto, NoPedido and
-- Total (the order line's amount) per paid document.
-- Link: FrmAplicarP stamps PedidosDet.NoDoc = CxPag.NoDoc for every order of the paid document,
-- the department comes from PedidosDet.Email (requester mailbox) via Departamentos.email.
CREATE VIEW VwResumenPedidos AS
SELECT
    c.IdReg,
    c.NoDoc,
    c.FechaPago,
    c.Pagado,
    c.Aplico,
    c.Tipo,
    c.Proveedor,
    c.Facturas,
    c.SKUs,
    c.Moneda,
    c.TotalDoc,
    c.TotalIns,
    c.TotalMaq,
    c.BancoIns,
    c.CuentaIns,
    c.RefBancIns,
    c.PagoIns,
    c.BancoMaq,
    c.CuentaMaq,
    c.RefBancMaq,
    c.PagoMaq,
    pd.NoPedido,
    p.NoReq,
    p.NoSKU,
    p.ClienteSKU,
    p.Moneda AS MonedaOC,
    pd.Linea,
    pd.Codigo,
    pd.Descripcion,
    pd.Udm,
    pd.Cantidad,
    pd.Precio,
    pd.Importe,
    pd.PrecioCIva,
    pd.Email,
    pd.Importe AS Total,
    COALESCE(dep.Departamento, 'SIN DEPARTAMENTO') AS Depto
FROM CxPag c
LEFT JOIN PedidosDet pd ON pd.NoDoc = c.NoDoc
LEFT JOIN Pedidos p ON p.IdReg = pd.IdPedido
LEFT JOIN (SELECT email, MIN(Departamento) AS Departamento FROM Departamentos GROUP BY email) dep ON dep.email = pd.Email
WHERE c.Pagado = 1;
