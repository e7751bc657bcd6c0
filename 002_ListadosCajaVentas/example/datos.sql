-- Example data for the sales database (SQLite; dates as 'yyyy-MM-dd HH:mm:ss', Yes/No as -1/0).
INSERT INTO formapago (codigo, nombre) VALUES (1, 'Efectivo'), (2, 'Tarjeta');
INSERT INTO mesas (codigo, NumMesa) VALUES (7, 'M7');
INSERT INTO salones (codigo, nombre) VALUES (1, 'Comedor');
INSERT INTO cabecera_factura (numero, fecha, fechaventa, hora, hora_inicio, camarero, codigo_camarero, zona_venta, mesa, total, impuesto, descuento, recargo, efectivo, tarjeta, pago, borrar, modoventa) VALUES
 (1, '2026-01-05 00:00:00', '2026-01-05 00:00:00', '2026-01-05 10:00:00', '2026-01-05 09:30:00', 'Ana', 1, 1, 7, 12.1, 2.1, 0, 0, 12.1, 0, 1, 0, 0),
 (2, '2026-01-05 00:00:00', '2026-01-05 00:00:00', '2026-01-05 11:00:00', '2026-01-05 10:30:00', 'Ana', 1, 1, 0, 30, 5, 0, 0, 10, 20, 1, 0, 1);
INSERT INTO gastos (fecha, importe_decimal) VALUES ('2026-01-05 00:00:00', 4.5);
