-- Banco do MonitorWhatsApp (webservice: Host localhost)
CREATE DATABASE IF NOT EXISTS appdados CHARACTER SET utf8mb4;
CREATE USER IF NOT EXISTS 'appdados'@'%' IDENTIFIED BY '<DB_PASSWORD>';
GRANT ALL ON appdados.* TO 'appdados'@'%';
USE appdados;

CREATE TABLE IF NOT EXISTS clientes (
    cpfcgc VARCHAR(20) PRIMARY KEY,
    cliente VARCHAR(100),
    envio_whatsapp VARCHAR(20)
);

CREATE TABLE IF NOT EXISTS envio_message_whatsapp (
    id INT AUTO_INCREMENT PRIMARY KEY,
    cel_destino VARCHAR(20),
    mensagem TEXT,
    data DATE,
    hora TIME,
    status VARCHAR(20),
    datahoraenvio DATETIME,
    remetente VARCHAR(20)
);
