-- gestfact.accdb in the startup folder: frmSelTipoFamilia.ObtenerDisco_Procesador reads the first row of datosTPV.
CREATE TABLE datosTPV (
    disco TEXT,
    procesador TEXT
);
