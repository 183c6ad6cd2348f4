-- The tables and columns of SUPERMERCADO.accdb that the program reads (SQLite; FacturaCostaRica
-- is created by the program itself).
create table relaciones_fijas (indice text, datoA text);
create table configuracionregional (nombre text);
create table clientes (codigo integer, nombre text, apellidos text, nif text, telefono1 text, Email text);
create table cabecera_factura (numero integer, fecha datetime, cliente integer, total double, impuesto double, ImpuestoIncluido integer not null default 0, Pago integer);
create table cabecera_factura_1 (numero integer, fecha datetime, cliente integer, total double, impuesto double, ImpuestoIncluido integer not null default 0, Pago integer);
create table detalle_factura (num_factura integer, codigo integer, Producto text, unidades double, precio_unit double, descuento double, TipoImpuesto double, impuesto double, Tipo_venta text, precio double);
create table detalle_factura_1 (num_factura integer, codigo integer, Producto text, unidades double, precio_unit double, descuento double, TipoImpuesto double, impuesto double, Tipo_venta text, precio double);
create table productos_facturae (codigoProducto integer, texto1 text, texto2 text);
create table facturae (NumeroFactura integer, numerico1 integer, estado integer, texto1 text, texto2 text, clavedeacceso text, mensaje text);
