-- Seed for runs of the SQL Server stand-in (SQLite, loaded after db/schema.sql). Dated from the
-- moment it loads: machine 11 has been on job 240101 (drawing D24001) since the shift before the
-- previous one, so the current shift and the two before it all have rows.
-- Shifts: 1 = 06-14, 2 = 14-22, 3 = 22-06, keyed by Turno and the day of month (Dia) it started.

-- n = now; s0 = start of the current shift, s1 and s2 of the two before; e = minutes since s0.
CREATE TEMP TABLE k AS SELECT n, s0, datetime(s0, '-8 hours') AS s1, datetime(s0, '-16 hours') AS s2,
    (julianday(n) - julianday(s0)) * 1440 AS e
FROM (SELECT datetime('now', 'localtime') AS n,
    datetime(strftime('%Y-%m-%d %H:00:00', 'now', 'localtime'),
        '-' || ((CAST(strftime('%H', 'now', 'localtime') AS INTEGER) + 2) % 8) || ' hours') AS s0);
CREATE TEMP TABLE turnos AS SELECT i, ini,
    CASE strftime('%H', ini) WHEN '06' THEN '1' WHEN '14' THEN '2' ELSE '3' END AS turno,
    CAST(strftime('%d', ini) AS INTEGER) AS dia
FROM (SELECT 0 AS i, s0 AS ini FROM k UNION ALL SELECT 1, s1 FROM k UNION ALL SELECT 2, s2 FROM k);

INSERT INTO T07_Maquinas VALUES ('11', 'Estampadora 1', 1, 0), ('12', 'Estampadora 2', 1, 0),
    ('13', 'Estampadora 3', 1, 1), ('14', 'Estampadora 4', 1, 0), ('21', 'Bordadora 1', 2, 0);

-- Job 240101 (movement 101): setup s2+60 (planned 45 min, a 10 min pause), production from s2+110,
-- 40 pieces per hour planned, 600 of 900 made.
INSERT INTO View_PLN_ListaEstadoMaquina SELECT '11', 101, 'D24001', '240101', datetime(s2, '+60 minutes'),
    datetime(s2, '+110 minutes'), NULL, 45, 40, NULL FROM k;
INSERT INTO M04_MovimentosMaquina SELECT '11', datetime(s2, '-6 hours'), datetime(s2, '+20 minutes'), datetime(s2, '+30 minutes') FROM k;
INSERT INTO M04_MovimentosMaquina SELECT '11', datetime(s2, '+60 minutes'), NULL, NULL FROM k;
INSERT INTO M04_MaquinaPausas SELECT 101, datetime(s2, '+70 minutes'), datetime(s2, '+80 minutes') FROM k;
INSERT INTO M04_MaquinaPausas SELECT 101, datetime(s2, '+200 minutes'), datetime(s2, '+230 minutes') FROM k;
INSERT INTO M04_MaquinaPausas SELECT 101, datetime(s1, '+120 minutes'), datetime(s1, '+165 minutes') FROM k;
INSERT INTO M04_MaquinaPausas SELECT 101, datetime(s0, '+' || (e / 2) || ' minutes'), datetime(s0, '+' || (e * 5 / 8) || ' minutes') FROM k;
INSERT INTO View_PLN_PausasPorTurno_Maquina SELECT '11', turno, dia, CASE i WHEN 0 THEN CAST(e / 8 AS INTEGER) WHEN 1 THEN 45 ELSE 40 END FROM turnos, k;
INSERT INTO View_PLN_QuantidadesPorTurno SELECT 101, turno, dia, CASE i WHEN 0 THEN CAST(e * 0.6 AS INTEGER) WHEN 1 THEN 320 ELSE 230 END, 40,
    CASE i WHEN 2 THEN datetime(ini, '+110 minutes') ELSE ini END, CASE i WHEN 0 THEN n ELSE datetime(ini, '+8 hours') END FROM turnos, k;
INSERT INTO View_MovimentoProducao_Media VALUES ('11', 99, 31.0), ('11', 100, 36.4), ('12', 98, 52.0);

-- D24001 by size: XS no stock, S done, M in production, L started.
INSERT INTO View_PLN_QuantidadesProduzidas VALUES ('D24001', '11', 600, 300, 580);
INSERT INTO View_PLN_QuantidadeProduzida_PorTamanho VALUES ('D24001', 101, 'S', 250), ('D24001', 101, 'M', 200), ('D24001', 101, 'L', 150);
INSERT INTO View_PLN_QuantidadeEmFalta_PorTamanho VALUES ('D24001', 'S', 0), ('D24001', 'M', 50), ('D24001', 'L', 250);
INSERT INTO View_PLN_QuantidadePorEstampar_PorTamanho VALUES ('D24001', 'M', 50), ('D24001', 'L', 250);
INSERT INTO M01_SSCC_Cab VALUES ('356000000000050011', 'S'), ('356000000000050028', 'L'), ('356000000000050035', 'M'), ('356000000000050042', 'M');
INSERT INTO M03_MovimentosProducao VALUES (5001, 101, '356000000000050011', 0), (5002, 101, '356000000000050028', 0),
    (5003, 101, '356000000000050035', 1), (5004, 101, '356000000000050042', 0);

-- Drawings; the next three jobs of machine 11 (the first starts before the current job can end).
INSERT INTO View_PLN_ListaDesenhosPlaneamento VALUES ('D24001', 1, 1, 'T-SHIRT', 40, 'STD'), ('D24002', 1, 0, 'BODY', 50, 'STD'),
    ('D24003', 0, 0, 'SWEAT', 30, 'H&M'), ('D24004', 0, 1, 'POLO', 40, 'STD'), ('D24005', 0, 0, 'T-SHIRT', 45, 'STD');
INSERT INTO View_PLN_ListaProximosDesenho SELECT '11', '240101', 'D24001', datetime(s2, '+60 minutes'), datetime(s2, '+1460 minutes'), 900, 1, 1, 'STD' FROM k;
INSERT INTO View_PLN_ListaProximosDesenho SELECT '11', '240102', 'D24002', datetime(n, '+120 minutes'), datetime(n, '+600 minutes'), 400, 1, 0, 'STD' FROM k;
INSERT INTO View_PLN_ListaProximosDesenho SELECT '11', '240103', 'D24003', datetime(n, '+1100 minutes'), datetime(n, '+1400 minutes'), 500, 0, 0, 'H&M' FROM k;
INSERT INTO View_PLN_ListaProximosDesenho SELECT '11', '240104', 'D24004', datetime(n, '+1400 minutes'), datetime(n, '+1700 minutes'), 300, 0, 1, 'STD' FROM k;
INSERT INTO View_PLN_ListaProximosDesenho SELECT '12', '240105', 'D24005', datetime(n, '+60 minutes'), datetime(n, '+400 minutes'), 350, 0, 0, 'STD' FROM k;
INSERT INTO View_PLN_QuantidadePorEstampar VALUES ('D24001', 300), ('D24002', 400), ('D24004', 300), ('D24005', 350);
INSERT INTO T99_0204_SubArtTam VALUES ('D24001', 'XS', NULL), ('D24001', 'S', NULL), ('D24001', 'M', NULL), ('D24001', 'L', NULL),
    ('D24001', 'XXL', 1), ('D24002', '4A', NULL), ('D24002', '6A', NULL), ('D24002', '8A', NULL),
    ('D24003', 'S', NULL), ('D24003', 'M', NULL), ('D24003', 'L', NULL), ('D24004', 'M', NULL), ('D24004', 'L', NULL),
    ('D24005', 'M', NULL), ('D24005', 'L', NULL);
INSERT INTO View_PLN_PecasPorEstampar VALUES ('D24002', '4A', 150), ('D24002', '6A', 150), ('D24002', '8A', 100),
    ('D24003', 'S', 250), ('D24003', 'M', 250), ('D24003', 'L', 0), ('D24004', 'M', 300), ('D24005', 'M', 200), ('D24005', 'L', 150);

DROP TABLE k;
DROP TABLE turnos;
