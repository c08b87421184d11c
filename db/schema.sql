-- WELROTIX: database of the program (welrotix_contabasic).
-- Every table and column that the code in src/ names, typed as the code uses them.
-- The server runs with sql_mode=NO_ENGINE_SUBSTITUTION: the code writes '' into numeric
-- columns at times, and every column that an INSERT of the code leaves out has a default.
-- Table names are lowercase, exactly as the code writes them (MariaDB on Linux is case
-- sensitive for table names).
-- Loading this file twice changes nothing: CREATE ... IF NOT EXISTS and INSERT IGNORE with
-- explicit ids.

CREATE DATABASE IF NOT EXISTS welrotix_contabasic DEFAULT CHARACTER SET utf8mb4;
USE welrotix_contabasic;

-- ---------------------------------------------------------------------------------------
-- Users, branches and access
-- ---------------------------------------------------------------------------------------

-- Beneficiaries: customers, suppliers, staff and the program's users (idroll > 1 may log in,
-- 5 is the administrator). Written by frmbenefi (codigo .. password, idroll; the password as
-- Frmacceso.HashPassword's salted hash, "salt:hash") and frmTurno
-- (cash desk fields). The login reads id, idempresa, pagina, idroll, razonsocial with GetString,
-- so none of them may be NULL.
CREATE TABLE IF NOT EXISTS tblbeneficiarios (
  id INT NOT NULL AUTO_INCREMENT PRIMARY KEY,
  codigo VARCHAR(20) NOT NULL DEFAULT '',
  razonsocial VARCHAR(200) NOT NULL DEFAULT '',
  cedula VARCHAR(50) NOT NULL DEFAULT '',
  telefonos VARCHAR(100) NOT NULL DEFAULT '',
  direccion VARCHAR(255) NOT NULL DEFAULT '',
  usuario VARCHAR(50) NOT NULL DEFAULT '',
  `password` VARCHAR(100) NOT NULL DEFAULT '',
  idroll INT NOT NULL DEFAULT 1,
  idempresa INT NOT NULL DEFAULT 1,
  pagina INT NOT NULL DEFAULT 1,
  idsucursal INT NOT NULL DEFAULT 1,
  empl INT NOT NULL DEFAULT 0,
  -- frmTurno: the open cash desk (its description), the opening balance, the shift's date and
  -- time (written as CStr(Date) and read back into a DateTimePicker, so it is kept as text)
  -- and the document types chosen for cash invoices, credit invoices and cash receipts.
  cajactual VARCHAR(100) NOT NULL DEFAULT '',
  saldoinicaja DECIMAL(18,2) NOT NULL DEFAULT 0,
  turno VARCHAR(30) NOT NULL DEFAULT (DATE_FORMAT(CURRENT_TIMESTAMP, '%Y-%m-%d %H:%i:%s')),
  misecfact INT NOT NULL DEFAULT 0,
  misecfactcre INT NOT NULL DEFAULT 0,
  misecrcaja INT NOT NULL DEFAULT 0,
  KEY idx_benef_usuario (usuario),
  KEY idx_benef_sucursal (idsucursal)
) ENGINE=InnoDB DEFAULT CHARSET=utf8mb4;

-- Log of logins (Frmacceso). HoraFecha is written as CStr(Now), so it is kept as text.
CREATE TABLE IF NOT EXISTS tblaccesos (
  id INT NOT NULL AUTO_INCREMENT PRIMARY KEY,
  usuario VARCHAR(200) NOT NULL DEFAULT '',
  horafecha VARCHAR(30) NOT NULL DEFAULT '',
  ip VARCHAR(45) NOT NULL DEFAULT '',
  pais VARCHAR(50) NOT NULL DEFAULT ''
) ENGINE=InnoDB DEFAULT CHARSET=utf8mb4;

-- Branches (frmempresascrear writes descripcion). Their id is used by the whole program both
-- as idempresa and as idsucursal.
CREATE TABLE IF NOT EXISTS tblsucursal (
  id INT NOT NULL AUTO_INCREMENT PRIMARY KEY,
  descripcion VARCHAR(200) NOT NULL DEFAULT '',
  idempresa INT NOT NULL DEFAULT 1
) ENGINE=InnoDB DEFAULT CHARSET=utf8mb4;

-- Which user (tblbeneficiarios.id) may enter which branch (tblsucursal.id).
CREATE TABLE IF NOT EXISTS tblaccesosucursal (
  id INT NOT NULL AUTO_INCREMENT PRIMARY KEY,
  idbeneficiario INT NOT NULL DEFAULT 0,
  idsucursal INT NOT NULL DEFAULT 0,
  KEY idx_acceso_benef (idbeneficiario),
  KEY idx_acceso_sucursal (idsucursal)
) ENGINE=InnoDB DEFAULT CHARSET=utf8mb4;

-- Daily dollar exchange rate (frmtc writes it; joined on fecha by the loan queries).
CREATE TABLE IF NOT EXISTS tblcambio (
  id INT NOT NULL AUTO_INCREMENT PRIMARY KEY,
  fecha DATE NOT NULL,
  cambiodolar DECIMAL(18,4) NOT NULL DEFAULT 0,
  KEY idx_cambio_fecha (fecha)
) ENGINE=InnoDB DEFAULT CHARSET=utf8mb4;

-- Cash desks of a branch (frmTurno lists them by description).
CREATE TABLE IF NOT EXISTS tblcaja (
  id INT NOT NULL AUTO_INCREMENT PRIMARY KEY,
  cajadesc VARCHAR(100) NOT NULL DEFAULT '',
  idsucursal INT NOT NULL DEFAULT 0
) ENGINE=InnoDB DEFAULT CHARSET=utf8mb4;

-- ---------------------------------------------------------------------------------------
-- Chart of accounts
-- ---------------------------------------------------------------------------------------

-- Balance groups (Activo, Pasivo, Capital, Ingresos, Gastos); tblelementos.tipoelem = id.
CREATE TABLE IF NOT EXISTS tblgrupobalance (
  id INT NOT NULL AUTO_INCREMENT PRIMARY KEY,
  grupo VARCHAR(50) NOT NULL DEFAULT '',
  naturaleza VARCHAR(20) NOT NULL DEFAULT ''
) ENGINE=InnoDB DEFAULT CHARSET=utf8mb4;

-- Balance elements of a branch (Frmelementosbalance). grupo keeps the group's name as text,
-- tipoelem its id; naturaleza is 'Deudora' or 'Acreedora'.
CREATE TABLE IF NOT EXISTS tblelementos (
  id INT NOT NULL AUTO_INCREMENT PRIMARY KEY,
  codigo VARCHAR(20) NOT NULL DEFAULT '',
  elemento VARCHAR(100) NOT NULL DEFAULT '',
  naturaleza VARCHAR(20) NOT NULL DEFAULT '',
  grupo VARCHAR(50) NOT NULL DEFAULT '',
  tipoelem INT NOT NULL DEFAULT 0,
  idempresa INT NOT NULL DEFAULT 0,
  KEY idx_elem_empresa (idempresa)
) ENGINE=InnoDB DEFAULT CHARSET=utf8mb4;

-- Account categories (tblobjetodegastos.categoria = id); the loan forms filter accounts by
-- the ids 1, 2, 4, 5, 12, 13, 19, 20, 25 and 32.
CREATE TABLE IF NOT EXISTS tblcatcta (
  id INT NOT NULL AUTO_INCREMENT PRIMARY KEY,
  catcta VARCHAR(100) NOT NULL DEFAULT '',
  orden INT NOT NULL DEFAULT 0
) ENGINE=InnoDB DEFAULT CHARSET=utf8mb4;

-- Accounts of a branch (Frmcatalogo / Frmcatalogoins). det 1 = group account, 0 = detail
-- account; idpadre = parent idobjgast (0 at the top), mayor = top-level account's id,
-- tipo = tblelementos.id, categoria = tblcatcta.id, naturaleza 'Deudora' / 'Acreedora'.
CREATE TABLE IF NOT EXISTS tblobjetodegastos (
  idobjgast INT NOT NULL AUTO_INCREMENT PRIMARY KEY,
  codigo VARCHAR(30) NOT NULL DEFAULT '',
  descripcion VARCHAR(200) NOT NULL DEFAULT '',
  idpadre INT NOT NULL DEFAULT 0,
  det INT NOT NULL DEFAULT 0,
  nivel INT NOT NULL DEFAULT 0,
  tipo INT NOT NULL DEFAULT 0,
  categoria INT NOT NULL DEFAULT 0,
  naturaleza VARCHAR(20) NOT NULL DEFAULT '',
  mayor INT NOT NULL DEFAULT 0,
  idempresa INT NOT NULL DEFAULT 0,
  KEY idx_cta_empresa_codigo (idempresa, codigo),
  KEY idx_cta_categoria (categoria)
) ENGINE=InnoDB DEFAULT CHARSET=utf8mb4;

-- Accounts linked per branch to the credit and sales postings (interest, exchange-rate
-- maintenance, late interest, other financial income, customers, sales, cost of sales,
-- inventory). Rows are inserted with one column at a time and read whole with GetString.
CREATE TABLE IF NOT EXISTS tblvinculactasfac (
  id INT NOT NULL AUTO_INCREMENT PRIMARY KEY,
  idempresa INT NOT NULL DEFAULT 0,
  infinan INT NOT NULL DEFAULT 0,
  ingresoxdevaluacion INT NOT NULL DEFAULT 0,
  infinmora INT NOT NULL DEFAULT 0,
  ointfin INT NOT NULL DEFAULT 0,
  clientes INT NOT NULL DEFAULT 0,
  ventas INT NOT NULL DEFAULT 0,
  costoventas INT NOT NULL DEFAULT 0,
  inventario INT NOT NULL DEFAULT 0,
  KEY idx_vincula_empresa (idempresa)
) ENGINE=InnoDB DEFAULT CHARSET=utf8mb4;

-- ---------------------------------------------------------------------------------------
-- Vouchers
-- ---------------------------------------------------------------------------------------

-- Document classes (frmadtipodoc's combo); the code names ids 1, 6, 7, 8 and 25.
CREATE TABLE IF NOT EXISTS tblclasedoc (
  id INT NOT NULL AUTO_INCREMENT PRIMARY KEY,
  codigo VARCHAR(10) NOT NULL DEFAULT '',
  clase VARCHAR(100) NOT NULL DEFAULT ''
) ENGINE=InnoDB DEFAULT CHARSET=utf8mb4;

-- Document types of a branch with their last used number (consec) and prefix (codigo).
CREATE TABLE IF NOT EXISTS tbltipodoc (
  id INT NOT NULL AUTO_INCREMENT PRIMARY KEY,
  codigo VARCHAR(20) NOT NULL DEFAULT '',
  consec INT NOT NULL DEFAULT 0,
  nombre VARCHAR(100) NOT NULL DEFAULT '',
  clasedoc INT NOT NULL DEFAULT 0,
  idempresa INT NOT NULL DEFAULT 0,
  KEY idx_tipodoc_empresa (idempresa)
) ENGINE=InnoDB DEFAULT CHARSET=utf8mb4;

-- Voucher headers. estado: 0 En Proceso, 4 contabilizado (the credit forms write it), 5 Anulado,
-- anything else Enviado. tcd is the exchange rate of the voucher; idrefer the temporary
-- reference (tbltempxpagar.idrefertemp) of a credit.
CREATE TABLE IF NOT EXISTS tblcomprobante (
  id INT NOT NULL AUTO_INCREMENT PRIMARY KEY,
  idempresa INT NOT NULL DEFAULT 1,
  idsucursal INT NOT NULL DEFAULT 0,
  codigo VARCHAR(20) NOT NULL DEFAULT '',
  fecha DATE NULL DEFAULT NULL,
  concepto VARCHAR(500) NOT NULL DEFAULT '',
  conceptoanulado VARCHAR(500) NOT NULL DEFAULT '',
  elabora INT NOT NULL DEFAULT 0,
  tipodoc INT NOT NULL DEFAULT 0,
  tcd DECIMAL(18,4) NOT NULL DEFAULT 0,
  estado INT NOT NULL DEFAULT 0,
  idrefer VARCHAR(50) NOT NULL DEFAULT '',
  KEY idx_comp_sucursal (idsucursal, elabora),
  KEY idx_comp_fecha (fecha)
) ENGINE=InnoDB DEFAULT CHARSET=utf8mb4;

-- Voucher lines. Debe/Haber in local currency, DebeD/HaberD in dollars. A loan is the set of
-- lines with the same ahcta (document prefix + number) and benefi; its first debit line holds
-- the loan's terms: fpago (index of the frequency list: 0 Diario .. 9 Semestral), tasa and
-- mora (rates, %), plazo (days), frecuencia / periori (number of installments), vence,
-- fechaop, mantval (0 No / 1 Sí), ahtipo (0 Sobre Saldo, 1 Flat, 2 Cuota Nivelada),
-- tipocartera (0 Cuentas por Cobrar, 1 Cartera de Crédito), the ids of the lookup tables
-- (fondo, actividad, destino, rubro, situacion, plazos, garantia, promotor) and the accounts
-- for the disbursement, interest, value maintenance and late interest.
CREATE TABLE IF NOT EXISTS tblmovimientos (
  id INT NOT NULL AUTO_INCREMENT PRIMARY KEY,
  idcd INT NOT NULL DEFAULT 0,
  idcta INT NOT NULL DEFAULT 0,
  debe DECIMAL(18,2) NOT NULL DEFAULT 0,
  haber DECIMAL(18,2) NOT NULL DEFAULT 0,
  debed DECIMAL(18,2) NOT NULL DEFAULT 0,
  haberd DECIMAL(18,2) NOT NULL DEFAULT 0,
  benefi INT NOT NULL DEFAULT 0,
  docrelac VARCHAR(50) NOT NULL DEFAULT '',
  ahcta VARCHAR(50) NOT NULL DEFAULT '',
  moneda INT NOT NULL DEFAULT 0,
  fechaop DATE NULL DEFAULT NULL,
  vence DATE NULL DEFAULT NULL,
  fpago INT NOT NULL DEFAULT 0,
  tasa DECIMAL(10,4) NOT NULL DEFAULT 0,
  mora DECIMAL(10,4) NOT NULL DEFAULT 0,
  mantval INT NOT NULL DEFAULT 0,
  otros DECIMAL(18,2) NOT NULL DEFAULT 0,
  fondo INT NOT NULL DEFAULT 0,
  actividad INT NOT NULL DEFAULT 0,
  destino INT NOT NULL DEFAULT 0,
  rubro INT NOT NULL DEFAULT 0,
  plazo INT NOT NULL DEFAULT 0,
  frecuencia INT NOT NULL DEFAULT 0,
  periori INT NOT NULL DEFAULT 0,
  promotor INT NOT NULL DEFAULT 0,
  tipocartera INT NOT NULL DEFAULT 0,
  situacion INT NOT NULL DEFAULT 0,
  plazos INT NOT NULL DEFAULT 0,
  garantia INT NOT NULL DEFAULT 0,
  ahtipo INT NOT NULL DEFAULT 0,
  ref VARCHAR(50) NOT NULL DEFAULT '',
  idctacctacred INT NOT NULL DEFAULT 0,
  idcctaintereses INT NOT NULL DEFAULT 0,
  idcctamv INT NOT NULL DEFAULT 0,
  idcctaimora INT NOT NULL DEFAULT 0,
  intxcob DECIMAL(18,2) NOT NULL DEFAULT 0,
  mantvalxcob DECIMAL(18,2) NOT NULL DEFAULT 0,
  intmoraxcob DECIMAL(18,2) NOT NULL DEFAULT 0,
  KEY idx_mov_idcd (idcd),
  KEY idx_mov_ahcta (ahcta, benefi),
  KEY idx_mov_idcta (idcta)
) ENGINE=InnoDB DEFAULT CHARSET=utf8mb4;

-- Amounts of a credit applied to payables while the credit is being entered
-- (frmAplicaCxPagar); idrefertemp is the credit's temporary reference.
CREATE TABLE IF NOT EXISTS tbltempxpagar (
  id INT NOT NULL AUTO_INCREMENT PRIMARY KEY,
  idrefertemp VARCHAR(50) NOT NULL DEFAULT '',
  idcuenta INT NOT NULL DEFAULT 0,
  idtercero INT NOT NULL DEFAULT 0,
  valorxp DECIMAL(18,2) NOT NULL DEFAULT 0,
  KEY idx_txp_ref (idrefertemp)
) ENGINE=InnoDB DEFAULT CHARSET=utf8mb4;

-- Loan payments being collected at the cash desk (FrmAbonosClientesEnTesor), posted by frmpaga.
-- idptamo = the loan's ahcta, idsocio = beneficiary id; desliza = value maintenance;
-- ctap / ctaingrcol / ctamvcol / ctamoracol = accounts of principal, interest, value
-- maintenance and late interest.
CREATE TABLE IF NOT EXISTS tbltemprecup (
  id INT NOT NULL AUTO_INCREMENT PRIMARY KEY,
  idrefertemp VARCHAR(50) NOT NULL DEFAULT '',
  idptamo VARCHAR(50) NOT NULL DEFAULT '',
  idsocio INT NOT NULL DEFAULT 0,
  principal DECIMAL(18,2) NOT NULL DEFAULT 0,
  interes DECIMAL(18,2) NOT NULL DEFAULT 0,
  desliza DECIMAL(18,2) NOT NULL DEFAULT 0,
  mora DECIMAL(18,2) NOT NULL DEFAULT 0,
  intxcob DECIMAL(18,2) NOT NULL DEFAULT 0,
  mvxcob DECIMAL(18,2) NOT NULL DEFAULT 0,
  moraxcob DECIMAL(18,2) NOT NULL DEFAULT 0,
  ctap INT NOT NULL DEFAULT 0,
  ctaingrcol INT NOT NULL DEFAULT 0,
  ctamvcol INT NOT NULL DEFAULT 0,
  ctamoracol INT NOT NULL DEFAULT 0,
  KEY idx_trec_ref (idrefertemp)
) ENGINE=InnoDB DEFAULT CHARSET=utf8mb4;

-- Calendar events: one per installment of a credit plan (tipo 2), principal in valorpresup and
-- interest in ccosto.
CREATE TABLE IF NOT EXISTS evenement (
  id INT NOT NULL AUTO_INCREMENT PRIMARY KEY,
  title VARCHAR(255) NOT NULL DEFAULT '',
  `start` DATE NULL DEFAULT NULL,
  `end` DATE NULL DEFAULT NULL,
  allday VARCHAR(5) NOT NULL DEFAULT 'false',
  tipo INT NOT NULL DEFAULT 0,
  idempresa INT NOT NULL DEFAULT 0,
  valorpresup DECIMAL(18,2) NOT NULL DEFAULT 0,
  ccosto DECIMAL(18,2) NOT NULL DEFAULT 0,
  KEY idx_even_empresa (idempresa, `start`)
) ENGINE=InnoDB DEFAULT CHARSET=utf8mb4;

-- ---------------------------------------------------------------------------------------
-- Lookup lists of the credit forms (each form adds its own "Todos ..." row with id 0)
-- ---------------------------------------------------------------------------------------

CREATE TABLE IF NOT EXISTS tblfinanciadores (
  id INT NOT NULL AUTO_INCREMENT PRIMARY KEY,
  financiador VARCHAR(100) NOT NULL DEFAULT ''
) ENGINE=InnoDB DEFAULT CHARSET=utf8mb4;

CREATE TABLE IF NOT EXISTS tblactividad (
  id INT NOT NULL AUTO_INCREMENT PRIMARY KEY,
  actividad VARCHAR(100) NOT NULL DEFAULT ''
) ENGINE=InnoDB DEFAULT CHARSET=utf8mb4;

CREATE TABLE IF NOT EXISTS tbldestinos (
  id INT NOT NULL AUTO_INCREMENT PRIMARY KEY,
  destinos VARCHAR(100) NOT NULL DEFAULT ''
) ENGINE=InnoDB DEFAULT CHARSET=utf8mb4;

CREATE TABLE IF NOT EXISTS tblrubros (
  id INT NOT NULL AUTO_INCREMENT PRIMARY KEY,
  rubro VARCHAR(100) NOT NULL DEFAULT ''
) ENGINE=InnoDB DEFAULT CHARSET=utf8mb4;

CREATE TABLE IF NOT EXISTS tblplazos (
  id INT NOT NULL AUTO_INCREMENT PRIMARY KEY,
  plazos VARCHAR(100) NOT NULL DEFAULT ''
) ENGINE=InnoDB DEFAULT CHARSET=utf8mb4;

CREATE TABLE IF NOT EXISTS tblsituacion (
  id INT NOT NULL AUTO_INCREMENT PRIMARY KEY,
  situacion VARCHAR(100) NOT NULL DEFAULT ''
) ENGINE=InnoDB DEFAULT CHARSET=utf8mb4;

CREATE TABLE IF NOT EXISTS tblgarantias (
  id INT NOT NULL AUTO_INCREMENT PRIMARY KEY,
  garantia VARCHAR(100) NOT NULL DEFAULT ''
) ENGINE=InnoDB DEFAULT CHARSET=utf8mb4;

-- ---------------------------------------------------------------------------------------
-- Purchases and sales
-- ---------------------------------------------------------------------------------------

CREATE TABLE IF NOT EXISTS tblbodegas (
  id INT NOT NULL AUTO_INCREMENT PRIMARY KEY,
  codigo VARCHAR(100) NOT NULL DEFAULT '',
  nombre VARCHAR(100) NOT NULL DEFAULT '',
  idsucursal INT NOT NULL DEFAULT 0
) ENGINE=InnoDB DEFAULT CHARSET=utf8mb4;

CREATE TABLE IF NOT EXISTS tblproductos (
  id INT NOT NULL AUTO_INCREMENT PRIMARY KEY,
  codigo VARCHAR(30) NOT NULL DEFAULT '',
  producto VARCHAR(200) NOT NULL DEFAULT '',
  idempresa INT NOT NULL DEFAULT 0
) ENGINE=InnoDB DEFAULT CHARSET=utf8mb4;

-- Invoices (purchases in frmCompras: cliente = supplier). estado 3 = cancelled/received,
-- recepcion 1 = goods received.
CREATE TABLE IF NOT EXISTS tblfactura (
  id INT NOT NULL AUTO_INCREMENT PRIMARY KEY,
  nofactura VARCHAR(50) NOT NULL DEFAULT '',
  fecha DATE NULL DEFAULT NULL,
  cliente INT NOT NULL DEFAULT 0,
  idempresa INT NOT NULL DEFAULT 0,
  vendedor INT NOT NULL DEFAULT 0,
  recepcion INT NOT NULL DEFAULT 0,
  estado INT NOT NULL DEFAULT 0
) ENGINE=InnoDB DEFAULT CHARSET=utf8mb4;

-- Invoice lines: cantie / cuentrada / subtotalentrada for goods in, subtotalsalida for the
-- cost of goods out; bodega = tblbodegas.id.
CREATE TABLE IF NOT EXISTS tbldetfactura (
  id INT NOT NULL AUTO_INCREMENT PRIMARY KEY,
  idfactura INT NOT NULL DEFAULT 0,
  bodega INT NOT NULL DEFAULT 0,
  idproducto INT NOT NULL DEFAULT 0,
  cantie DECIMAL(18,2) NOT NULL DEFAULT 0,
  cuentrada DECIMAL(18,2) NOT NULL DEFAULT 0,
  iva DECIMAL(18,2) NOT NULL DEFAULT 0,
  subtotalentrada DECIMAL(18,2) NOT NULL DEFAULT 0,
  subtotalsalida DECIMAL(18,2) NOT NULL DEFAULT 0,
  KEY idx_detf_factura (idfactura)
) ENGINE=InnoDB DEFAULT CHARSET=utf8mb4;

-- ---------------------------------------------------------------------------------------
-- Rows a first start needs
-- ---------------------------------------------------------------------------------------

-- The first branch.
INSERT IGNORE INTO tblsucursal (id, descripcion, idempresa) VALUES
  (1, 'Casa Matriz', 1);

-- The administrator (idroll 5), who may log in with admin / admin (the hash of "admin"); also a cashier (empl 1)
-- of branch 1, so frmTurno can open a shift for them.
INSERT IGNORE INTO tblbeneficiarios
  (id, codigo, razonsocial, cedula, telefonos, direccion, usuario, `password`, idroll,
   idempresa, pagina, idsucursal, empl) VALUES
  (1, '0000000001', 'Administrador', '', '', '', 'admin', 'EF4hRKF6j5SAYcEgEtmbsQ==:8y+EAFVzeAL38xrnfN2kD3M6WEy4nMa/fagKEhj/IBU=', 5, 1, 1, 1, 1);

-- The administrator may enter branch 1.
INSERT IGNORE INTO tblaccesosucursal (id, idbeneficiario, idsucursal) VALUES
  (1, 1, 1);

-- One cash desk for branch 1 (frmTurno needs one to open a shift; no form creates them).
INSERT IGNORE INTO tblcaja (id, cajadesc, idsucursal) VALUES
  (1, 'Caja Principal', 1);

-- Balance groups.
INSERT IGNORE INTO tblgrupobalance (id, grupo, naturaleza) VALUES
  (1, 'Activo', 'Deudora'),
  (2, 'Pasivo', 'Acreedora'),
  (3, 'Capital', 'Acreedora'),
  (4, 'Ingresos', 'Acreedora'),
  (5, 'Gastos', 'Deudora');

-- Account categories whose ids the code names:
--  4, 25, 32: loan accounts (debited when a loan is placed);
--  4, 5, 25, 32: receivables whose balances are collected (Abonos);
--  1, 2, 4, 12, 19, 20, 25, 32: accounts credited when a loan is disbursed
--  (cash, bank, refinanced loans, payables);
--  13: financial income (interest, value maintenance, late interest).
INSERT IGNORE INTO tblcatcta (id, catcta, orden) VALUES
  (1, 'Efectivo en Caja', 1),
  (2, 'Bancos', 2),
  (4, 'Préstamos por Cobrar (Cartera de Crédito Vigente)', 3),
  (5, 'Cuentas por Cobrar Clientes', 4),
  (25, 'Cartera de Crédito Vencida', 5),
  (32, 'Cartera de Crédito en Cobro Judicial', 6),
  (12, 'Cuentas por Pagar', 7),
  (19, 'Otras Cuentas por Pagar', 8),
  (20, 'Acreedores Diversos', 9),
  (13, 'Ingresos Financieros', 10);

-- Document classes whose ids the code names: frmTurno offers 1, 6, 7, 8, 25 for invoices
-- and 25 for cash receipts; frmpaga posts loan collections with 1, 6 or 25.
INSERT IGNORE INTO tblclasedoc (id, codigo, clase) VALUES
  (1, '01', 'Comprobantes de Ingreso'),
  (6, '06', 'Facturas de Contado'),
  (7, '07', 'Facturas de Crédito'),
  (8, '08', 'Notas de Débito'),
  (25, '25', 'Recibos de Caja');
