-- JALMETRA: starting data of campaign 1 for player 1, loaded after Esquema.sql.
INSERT INTO Usuarios (Id, Nombre) VALUES (1, 'Jugador Uno');

INSERT INTO Parametros (Campana, Tasa, ValJalmetra, Ciclomin, TimerA, FinCampana, Ganador)
  VALUES (1, 0.1, 2.5, 60, 1, NOW() + INTERVAL 30 DAY, NULL);

-- Opening equity: 1,000,000 in the bank (account 1) against equity (account 31).
INSERT INTO Transacciones_det (FolioTrans, TrDetCuenta, TrDetTipoMov, TrDetDescripcion, Fecha, Campana, Usuario, D, H) VALUES
  (1, 1, 'd', 'Capital inicial', NOW(), 1, 1, 1000000, 0),
  (1, 31, 'h', 'Capital inicial', NOW(), 1, 1, 0, 1000000);

INSERT INTO Desafios (Codigo, Descripcion, Pregunta, Respuesta, Justificacion, Puntos, Tipo, Campana) VALUES
  ('ALFA', 'Capitales', 'Cual es la capital de Francia?', 'PARIS', 'Paris es la capital de Francia', 100, 'Normal', 1),
  ('BETA', 'Aritmetica', 'Cuanto es 7 por 8?', '56', '7 x 8 = 56', 50, 'Normal', 1),
  ('OMEGA', 'Desafio final', 'Cual es el planeta mas grande?', 'JUPITER', 'Jupiter es el mayor planeta', 200, 'Fin', 1);

INSERT INTO Transables (IdTransable, Nombre, UMed, Tipo, Cta_Produccion) VALUES
  (1, 'Harina', 'kg', 1, 5),
  (2, 'Azucar', 'kg', 1, 5),
  (3, 'Huevos', 'un', 1, 5),
  (4, 'Pastel', 'un', 2, 4);

-- One Pastel takes 0.5 kg of Harina, 0.25 kg of Azucar and 2 Huevos.
INSERT INTO Recetas (Transable, Componente, Cantidad) VALUES (4, 1, 0.5), (4, 2, 0.25), (4, 3, 2);

INSERT INTO Stocks (Transable, Usuario, Cantidad, Campana, MovCont, Estado, Monto, Fecha) VALUES
  (1, 1, 10, 1, 0, 'Inventario', 1500, NOW()),
  (2, 1, 5, 1, 0, 'Inventario', 500, NOW()),
  (3, 1, 12, 1, 0, 'Inventario', 600, NOW());
