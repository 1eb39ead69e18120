-- Base de datos Nomina de NominaCustodia (T-SQL; lotes separados por GO).

CREATE TABLE usuarios (
    rut VARCHAR(20) NOT NULL PRIMARY KEY,
    pw VARCHAR(50) NOT NULL,
    nom VARCHAR(100) NULL,
    perfil VARCHAR(20) NOT NULL
);
GO

CREATE TABLE Nomina (
    Usuario VARCHAR(20) NULL,
    ORDEN VARCHAR(50) NOT NULL,
    RUT VARCHAR(20) NULL,
    PAGARE VARCHAR(50) NULL,
    CUSTOMER_ID VARCHAR(50) NULL,
    SKP_BOX_N VARCHAR(50) NULL,
    Recepcion VARCHAR(50) NULL,
    Fecha_Entrega_Despacho_GRC VARCHAR(50) NULL,
    Observacion VARCHAR(500) NULL
);
GO

-- estado: NULL pendiente, 1 habilitada, 2 reservada por un ejecutivo.
CREATE TABLE Nomina_Disponible (
    orden VARCHAR(50) NOT NULL PRIMARY KEY,
    estado INT NULL,
    fechaActivada VARCHAR(20) NULL,
    fchReserva VARCHAR(20) NULL,
    usuario VARCHAR(20) NULL
);
GO

CREATE TABLE SAC_TMP (
    nsac VARCHAR(255) NULL,
    rutC VARCHAR(255) NULL,
    nomC VARCHAR(255) NULL,
    tiporeq VARCHAR(255) NULL,
    produc VARCHAR(255) NULL,
    tipoOp VARCHAR(255) NULL,
    DetalleOp VARCHAR(255) NULL,
    rutIng VARCHAR(255) NULL,
    nomIng VARCHAR(255) NULL,
    EtapaAct VARCHAR(255) NULL,
    fchInicioEtapa VARCHAR(255) NULL,
    fchPlazoGes VARCHAR(255) NULL,
    estadoCaraSLA VARCHAR(255) NULL,
    nomUnidad VARCHAR(255) NULL,
    codUnidad VARCHAR(255) NULL,
    fchReq VARCHAR(255) NULL,
    fchCompCli VARCHAR(255) NULL,
    EstadoCC VARCHAR(255) NULL,
    GerenciaRes VARCHAR(255) NULL,
    Subgerencia VARCHAR(255) NULL,
    UniResp VARCHAR(255) NULL,
    DeptoResp VARCHAR(255) NULL
);
GO

-- Órdenes habilitadas y aún no reservadas.
CREATE VIEW Num_Orden AS
SELECT orden FROM Nomina_Disponible WHERE estado = 1;
GO

-- Lista como pendiente cada orden de Nomina que aún no está en Nomina_Disponible.
CREATE PROCEDURE ListadoOrdenes AS
INSERT INTO Nomina_Disponible (orden)
SELECT DISTINCT ORDEN FROM Nomina WHERE ORDEN NOT IN (SELECT orden FROM Nomina_Disponible);
GO
