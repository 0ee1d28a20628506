-- Tables of 016_FacturacionElectronica that its plain SQL names (the rest of its SQL is hidden).
CREATE TABLE IF NOT EXISTS fe_Configuracion (
    usuaro_haciende TEXT COLLATE NOCASE,
    pin_haciende TEXT COLLATE NOCASE
);
