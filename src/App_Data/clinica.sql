-- The clinic's database: loaded by site.sh into a running MariaDB, anew at every start.
DROP DATABASE IF EXISTS clinica;
CREATE DATABASE clinica CHARACTER SET utf8mb4 COLLATE utf8mb4_general_ci;
CREATE OR REPLACE USER 'clinica'@'127.0.0.1' IDENTIFIED BY 'clinica';
CREATE OR REPLACE USER 'clinica'@'localhost' IDENTIFIED BY 'clinica';
GRANT ALL ON clinica.* TO 'clinica'@'127.0.0.1';
GRANT ALL ON clinica.* TO 'clinica'@'localhost';
USE clinica;
SET NAMES utf8mb4;

-- Patients; genero is NULL on the older records, which have none.
CREATE TABLE paciente (
    idpaciente INT AUTO_INCREMENT PRIMARY KEY,
    nombre VARCHAR(60) NOT NULL,
    apellido VARCHAR(60) NOT NULL,
    direccion VARCHAR(120) NOT NULL DEFAULT '',
    telefono VARCHAR(20) NOT NULL DEFAULT '',
    estadocivil VARCHAR(20) NOT NULL DEFAULT '',
    fechanacimiento DATE NOT NULL,
    hijos INT NOT NULL DEFAULT 0,
    alergias VARCHAR(200) NOT NULL DEFAULT '',
    operaciones VARCHAR(200) NOT NULL DEFAULT '',
    recomendado VARCHAR(100) NOT NULL DEFAULT '',
    foto VARCHAR(100) NOT NULL DEFAULT '',
    genero ENUM('M', 'F') NULL
);

-- The waiting list: which patient waits for which user (the sign-in name), in turn order.
CREATE TABLE espera (
    idespera INT AUTO_INCREMENT PRIMARY KEY,
    idpaciente INT NOT NULL,
    usuario VARCHAR(50) NOT NULL,
    correlativo INT NOT NULL,
    atendido TINYINT NOT NULL DEFAULT 0,
    FOREIGN KEY (idpaciente) REFERENCES paciente (idpaciente)
);

INSERT INTO paciente (idpaciente, nombre, apellido, direccion, telefono, estadocivil, fechanacimiento, hijos, alergias, operaciones, recomendado, foto, genero) VALUES
    (1, 'Juan', 'Perez Lopez', 'Calle 5 de Mayo 12', '5551-2030', 'Casado', '1978-03-14', 2, 'Penicilina', 'Apendicectomia', 'Dra. Ruiz', 'juanperez.jpg', 'M'),
    (2, 'Maria', 'Gomez Diaz', 'Av. Central 450', '5552-8811', 'Soltera', '1991-07-02', 0, 'Ninguna', 'Ninguna', 'Su hermana', '', 'F'),
    (3, 'Pedro', 'Ramirez Soto', 'Barrio El Carmen 8', '5553-4477', 'Viudo', '1950-11-23', 4, 'Polen', 'Cataratas', 'Centro de salud', '', NULL),
    (4, 'Ana', 'Torres Mejia', 'Colonia Las Flores 31', '5554-9002', 'Casada', '1985-01-30', 1, 'Ninguna', 'Cesarea', 'Dr. Lopez', '', 'F'),
    (5, 'Luis', 'Martinez Cruz', 'Calle Real 77', '5555-6120', 'Soltero', '2001-09-09', 0, 'Mariscos', 'Ninguna', 'Su madre', '', 'M'),
    (6, 'Carmen', 'Ruiz Vega', 'Av. Las Palmas 3', '5556-3345', 'Divorciada', '1969-05-18', 3, 'Aspirina', 'Vesicula', 'Dra. Ruiz', '', 'F'),
    (7, 'Jorge', 'Castillo Rios', 'Calle Norte 19', '5557-0098', 'Casado', '1982-12-01', 2, 'Ninguna', 'Ninguna', 'Su esposa', '', 'M');

INSERT INTO espera (idpaciente, usuario, correlativo, atendido) VALUES
    (7, 'drlopez', 1, 1),
    (2, 'drlopez', 3, 0),
    (1, 'drlopez', 2, 0),
    (3, 'drlopez', 4, 0),
    (5, 'drgarcia', 2, 0),
    (4, 'drgarcia', 1, 0),
    (6, 'drgarcia', 3, 0);
