-- Example data for the sales database (SQLite; dates as 'yyyy-MM-dd HH:mm:ss', Yes/No as -1/0): a day of a restaurant, 2026-01-05, with a few rows on other January days.
INSERT INTO formapago (codigo, nombre) VALUES (1, 'Efectivo'), (2, 'Tarjeta'), (3, 'Credito');
INSERT INTO salones (codigo, nombre) VALUES (1, 'Comedor'), (2, 'Terraza'), (100, 'Domicilio');
INSERT INTO mesas (codigo, NumMesa) VALUES (7, 'M7'), (3, 'T3');
INSERT INTO empleados (codigo, nombre, apellidos) VALUES (1, 'Ana', 'Lopez'), (2, 'Pepe', 'Ruiz'), (3, 'Luis', 'Sanz');
INSERT INTO clientes (codigo, nombre, apellidos, cif, telefono, movil, poblacion) VALUES
 (4, 'Eva', 'Gil', 'B12345678', '600111222', '611222333', 'Madrid'),
 (5, 'Marta', 'Diaz', NULL, '600333444', NULL, 'Getafe');
INSERT INTO seccion (codigo, nombre, NombreCompleto, coste, precio, menu, borrar) VALUES
 (1, 'Bebidas', 'Bebidas', NULL, NULL, 0, 0), (2, 'Cocina', 'Platos de cocina', NULL, NULL, 0, 0), (50, 'Menu dia', 'Menu del dia', 4, 12, -1, 0);
INSERT INTO productos (codigo, nombre, descripcion, seccion, tipoprod, coste, precio, iva) VALUES
 (10, 'Cafe', 'Cafe solo', 1, 1, 0.3, 1.5, 10), (40, 'Cerveza', 'Cana', 1, 1, 0.5, 2, 10),
 (20, 'Agua', 'Botella 50 cl', 1, 2, 0.2, 1, 10), (30, 'Vino', 'Tinto crianza', 1, 2, 4, 12, 21),
 (11, 'Sopa', 'Sopa del dia', 2, 3, 1, 4, 10), (12, 'Filete', 'Filete de ternera', 2, 3, 3, 9, 10),
 (50, 'Menu dia', 'Menu del dia', 50, 0, 4, 12, 10);
INSERT INTO promociones (numero, descripcion) VALUES (1, '2x1 Agua'), (3, 'Descuento 10%');
INSERT INTO cabecera_factura (numero, fecha, fechaventa, hora, hora_inicio, camarero, codigo_camarero, zona_venta, mesa, modoventa, cliente, repartidor, terminal, pago, total, impuesto, descuento, recargo, impuestoincluido, efectivo, tarjeta, borrar) VALUES
 (1, '2026-01-04 00:00:00', '2026-01-04 00:00:00', '2026-01-04 18:20:00', '2026-01-04 18:00:00', 'Ana', 1, 1, 0, 0, 0, 0, 'T1', 1, 3, 0.27, 0, 0, -1, 3, 0, 0),
 (2, '2026-01-05 00:00:00', '2026-01-05 00:00:00', '2026-01-05 14:10:00', '2026-01-05 13:20:00', 'Ana', 1, 1, 7, 0, 0, 0, 'T1', 1, 17, 1.54, 0, 0, -1, 17, 0, 0),
 (3, '2026-01-05 00:00:00', '2026-01-05 00:00:00', '2026-01-05 12:35:00', '2026-01-05 12:00:00', 'Luis', 3, 1, 0, 0, 0, 0, 'T1', 1, 17, 2.54, 0, 0, -1, 10, 7, 0),
 (4, '2026-01-05 00:00:00', '2026-01-05 00:00:00', '2026-01-05 15:20:00', '2026-01-05 14:00:00', 'Ana', 1, 2, 3, 0, 4, 0, 'T1', 2, 30, 3.78, 1.2, 2, -1, 0, 30.8, 0),
 (5, '2026-01-05 00:00:00', '2026-01-05 00:00:00', '2026-01-05 13:05:00', '2026-01-05 13:00:00', 'Luis', 3, 1, 0, 2, 4, 0, 'T1', 3, 5, 0.45, 0, 0, -1, 0, 0, 0),
 (6, '2026-01-05 00:00:00', '2026-01-05 00:00:00', '2026-01-05 21:05:00', '2026-01-05 20:30:00', 'Luis', 3, 100, 0, 3, 5, 2, 'T2', 1, 11, 1, 0, 1.5, -1, 12.5, 0, 0),
 (7, '2026-01-05 00:00:00', '2026-01-05 00:00:00', '2026-01-05 16:00:00', '2026-01-05 15:45:00', 'Ana', 1, 1, 7, 0, 0, 0, 'T1', 1, 9, 0.82, 0, 0, -1, 9, 0, -1),
 (8, '2026-01-05 00:00:00', '2026-01-05 00:00:00', '2026-01-05 21:40:00', '2026-01-05 21:00:00', 'Luis', 3, 100, 0, 3, 4, 2, 'T2', 1, 13, 1.18, 0, 1.5, -1, 5, 9.5, 0);
INSERT INTO detalle_factura (num_factura, indice, codigo, producto, unidades, precio, precio_unit, descuento, recargo, impuesto, tipoImpuesto, menu, ProductoDeMenu, codmenu, orden, borrar, codCamarero, nombreCamarero, promocion, unidadespromocion) VALUES
 (1, 1, 10, 'Cafe', 2, 3, 1.5, 0, 0, 0.27, 10, 0, 0, NULL, 0, 0, 1, 'Ana', 0, 0),
 (2, 1, 50, 'Menu dia', 1, 12, 12, 0, 0, 1.09, 10, -1, 0, '50', 0, 0, 1, 'Ana', 0, 0),
 (2, 2, 11, 'Sopa', 1, 0, 0, 0, 0, 0, 10, 0, -1, '50', 1, 0, 1, 'Ana', 0, 0),
 (2, 3, 12, 'Filete', 1, 2, 2, 0, 0, 0.18, 10, 0, -1, '50', 2, 0, 1, 'Ana', 0, 0),
 (2, 4, 10, 'Cafe', 2, 3, 1.5, 0, 0, 0.27, 10, 0, 0, NULL, 0, 0, 1, 'Ana', 0, 0),
 (3, 1, 30, 'Vino', 1, 12, 12, 0, 0, 2.08, 21, 0, 0, NULL, 0, 0, 3, 'Luis', 0, 0),
 (3, 2, 20, 'Agua', 2, 1, 1, 0, 0, 0.09, 10, 0, 0, NULL, 0, 0, 3, 'Luis', 1, 1),
 (3, 3, 10, 'Cafe', 4, 6, 1.5, 0, 0, 0.55, 10, 0, 0, NULL, 0, 0, 3, 'Luis', 0, 0),
 (3, 4, -99, 'Descuento', 1, -2, -2, 0, 0, -0.18, 10, 0, 0, NULL, 0, 0, 3, 'Luis', 0, 0),
 (4, 1, 12, 'Filete', 2, 18, 9, 0, 1, 1.73, 10, 0, 0, NULL, 0, 0, 1, 'Ana', 0, 0),
 (4, 2, 30, 'Vino', 1, 12, 12, 1.2, 1, 2.05, 21, 0, 0, NULL, 0, 0, 1, 'Ana', 3, 1),
 (5, 1, 11, 'Sopa', 1, 4, 4, 0, 0, 0.36, 10, 0, 0, NULL, 0, 0, 3, 'Luis', 0, 0),
 (5, 2, 20, 'Agua', 1, 1, 1, 0, 0, 0.09, 10, 0, 0, NULL, 0, 0, 3, 'Luis', 0, 0),
 (6, 1, 12, 'Filete', 1, 9, 9, 0, 0, 0.82, 10, 0, 0, NULL, 0, 0, 3, 'Luis', 0, 0),
 (6, 2, 20, 'Agua', 2, 2, 1, 0, 0, 0.18, 10, 0, 0, NULL, 0, 0, 3, 'Luis', 0, 0),
 (8, 1, 12, 'Filete', 1, 9, 9, 0, 0, 0.82, 10, 0, 0, NULL, 0, 0, 3, 'Luis', 0, 0),
 (8, 2, 11, 'Sopa', 1, 4, 4, 0, 0, 0.36, 10, 0, 0, NULL, 0, 0, 3, 'Luis', 0, 0);
INSERT INTO propinas (numVenta, fecha, importe, CodEmpleado, nomempleado) VALUES
 (1, '2026-01-04 00:00:00', 0.5, 1, 'Ana'), (2, '2026-01-05 00:00:00', 1, 1, 'Ana'), (4, '2026-01-05 00:00:00', 2.5, 1, 'Ana');
INSERT INTO gastos (fecha, hora, CodigoEmpleado, importe_decimal, motivo) VALUES
 ('2026-01-04 00:00:00', '2026-01-04 11:00:00', 1, 6, 'Pan'),
 ('2026-01-05 00:00:00', '2026-01-05 10:15:00', 1, 4.5, 'Hielo'),
 ('2026-01-05 00:00:00', '2026-01-05 20:00:00', 2, 10, 'Gasolina reparto');
INSERT INTO retiradas (fecha, importe) VALUES ('2026-01-04 00:00:00', 50), ('2026-01-05 00:00:00', 20);
INSERT INTO cierre_caja (fecha, hora, nom_empleado, recuento, caja, tarjeta, CajaInicialSiguienteDia) VALUES
 ('2026-01-04 00:00:00', '2026-01-04 23:10:00', 'Ana', 150, 150, 0, 100),
 ('2026-01-05 00:00:00', '2026-01-05 23:30:00', 'Ana', 109, 157.3, 47.3, 100);
INSERT INTO reservas (fecha, hora, nombre, telefono, mesa, numcomensales) VALUES
 ('2026-01-05 00:00:00', '2026-01-05 21:00:00', 'Marta Diaz', '600333444', 'M7', 4),
 ('2026-01-05 00:00:00', '2026-01-05 21:30:00', 'Jorge Ruiz', '699000111', 'T3', 2),
 ('2026-01-12 00:00:00', '2026-01-12 14:00:00', 'Eva Gil', '600111222', 'M7', 6);
INSERT INTO historicostock (codigo, fecha, tipo, cantidad) VALUES
 (10, '2026-01-04 00:00:00', 2, 2), (10, '2026-01-05 00:00:00', 2, 6), (20, '2026-01-05 00:00:00', 2, 5),
 (30, '2026-01-05 00:00:00', 2, 2), (20, '2026-01-05 00:00:00', 1, 24);
INSERT INTO proveedores (codigo, nombre, borrar) VALUES (1, 'Makro', 0), (2, 'Bodegas Sur', 0), (3, 'Cafes Viejo', -1);
INSERT INTO pedidos (cod, proveedor, fecha) VALUES (1, 1, '2026-01-05 00:00:00'), (2, 3, '2026-01-05 00:00:00'), (3, 2, '2026-01-12 00:00:00');
INSERT INTO PedidosDet (pedido, producto, unidades, coste) VALUES (1, 20, 24, 0.2), (1, 12, 10, 3), (2, 10, 100, 0.3), (3, 30, 6, 4);
INSERT INTO cocifac (numVenta, numFactura, fecha) VALUES
 (21, 2, '2026-01-05 00:00:00'), (22, 4, '2026-01-05 00:00:00'), (23, NULL, '2026-01-05 00:00:00'), (24, NULL, '2026-01-05 00:00:00');
INSERT INTO cabecera_factura_temp (numero, camarero, hora, total) VALUES (23, 'Ana', '2026-01-05 22:40:00', 6.5);
INSERT INTO cabecera_factura_anulaciones (numero, fecha, hora, Hora_Inicio, camarero, mesa, pago, total, borrar) VALUES
 (24, '2026-01-05 00:00:00', '2026-01-05 19:30:00', '2026-01-05 19:05:00', 'Luis', 3, 0, 5.5, 0);
INSERT INTO detalle_factura_anulaciones (num_factura, num_facturaorigen, producto, unidades, precio, impuesto, servido, FechaAnulacion, nombreCamarero) VALUES
 (24, NULL, 'Cafe', 1, 1.5, 0.14, 0, '2026-01-05 00:00:00', 'Luis'),
 (24, NULL, 'Sopa', 1, 4, 0.36, -1, '2026-01-05 00:00:00', 'Luis'),
 (25, 3, 'Agua', 1, 1, 0.09, 0, '2026-01-05 00:00:00', 'Luis'),
 (26, NULL, 'Cafe', 1, 1.5, 0.14, 0, '2026-01-05 00:00:00', 'Ana');
INSERT INTO FacturaTipoRepDom (NroFactura, CFC, tipo) VALUES (2, 1001, 2), (3, 1002, 2), (4, 1003, 1), (7, 1004, 2);
INSERT INTO traducciones (identificador, caption, traduccion) VALUES
 (1, 'Desde', 'From'), (2, 'Hasta', 'To'), (3, 'Fecha', 'Date'), (4, 'Importe', 'Amount'), (5, 'Reservas', 'Bookings'),
 (6, 'VENTA DE MENUS', 'MENU SALES'), (7, 'Total Gastos', 'Total expenses'), (8, 'Ventas Detalladas por Empleados', 'Detailed sales by employee');
