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

-- Body parts: the eight areas of the body map (ids 1-8, no parent) and their subparts, which may
-- have subparts of their own. sexo: 'A' for both, else 'M' or 'F'.
CREATE TABLE partecuerpo (
    idparte INT PRIMARY KEY,
    idpadre INT NULL,
    nombre VARCHAR(60) NOT NULL,
    sexo ENUM('A', 'M', 'F') NOT NULL DEFAULT 'A',
    FOREIGN KEY (idpadre) REFERENCES partecuerpo (idparte)
);

CREATE TABLE sintoma (
    idsintoma INT AUTO_INCREMENT PRIMARY KEY,
    idparte INT NOT NULL,
    descripcion VARCHAR(100) NOT NULL,
    sexo ENUM('A', 'M', 'F') NOT NULL DEFAULT 'A',
    FOREIGN KEY (idparte) REFERENCES partecuerpo (idparte)
);

INSERT INTO partecuerpo (idparte, idpadre, nombre, sexo) VALUES
    (1, NULL, 'Cabeza', 'A'), (2, NULL, 'Cuello', 'A'), (3, NULL, 'Hombros, brazos y manos', 'A'),
    (4, NULL, 'Torax', 'A'), (5, NULL, 'Abdomen', 'A'), (6, NULL, 'Genitales', 'A'),
    (7, NULL, 'Piernas', 'A'), (8, NULL, 'Pies', 'A'),
    (11, 1, 'Ojos', 'A'), (12, 1, 'Oidos', 'A'), (13, 1, 'Nariz', 'A'), (14, 1, 'Boca', 'A'), (15, 1, 'Cuero cabelludo', 'A'),
    (141, 14, 'Dientes', 'A'), (142, 14, 'Lengua', 'A'), (143, 14, 'Garganta', 'A'),
    (21, 2, 'Nuca', 'A'), (22, 2, 'Tiroides', 'A'),
    (31, 3, 'Hombros', 'A'), (32, 3, 'Brazos', 'A'), (33, 3, 'Manos', 'A'),
    (321, 32, 'Codo', 'A'), (322, 32, 'Antebrazo', 'A'), (331, 33, 'Dedos', 'A'), (332, 33, 'Muneca', 'A'),
    (41, 4, 'Pecho', 'A'), (42, 4, 'Pulmones', 'A'), (43, 4, 'Corazon', 'A'), (44, 4, 'Mamas', 'A'),
    (51, 5, 'Estomago', 'A'), (52, 5, 'Higado', 'A'), (53, 5, 'Intestinos', 'A'), (54, 5, 'Rinones', 'A'),
    (55, 5, 'Vesicula biliar', 'A'), (56, 5, 'Pancreas', 'A'), (57, 5, 'Bazo', 'A'), (58, 5, 'Apendice', 'A'), (59, 5, 'Colon', 'A'),
    (510, 5, 'Ombligo', 'A'), (511, 5, 'Recto', 'A'), (512, 5, 'Pared abdominal', 'A'),
    (61, 6, 'Pene', 'M'), (62, 6, 'Testiculos', 'M'),
    (64, 6, 'Utero', 'F'), (65, 6, 'Ovarios', 'F'), (66, 6, 'Vagina', 'F'), (67, 6, 'Vias urinarias', 'A'),
    (671, 67, 'Vejiga', 'A'), (672, 67, 'Uretra', 'A'), (673, 67, 'Prostata', 'M'),
    (71, 7, 'Cadera', 'A'), (72, 7, 'Muslo', 'A'), (73, 7, 'Rodilla', 'A'), (74, 7, 'Pantorrilla', 'A'),
    (81, 8, 'Tobillo', 'A'), (82, 8, 'Planta', 'A'), (83, 8, 'Dedos del pie', 'A');

INSERT INTO sintoma (idparte, descripcion, sexo) VALUES
    (11, 'Vision borrosa', 'A'), (11, 'Ojos rojos', 'A'), (11, 'Lagrimeo', 'A'),
    (12, 'Dolor de oido', 'A'), (12, 'Zumbido', 'A'), (13, 'Congestion nasal', 'A'), (13, 'Sangrado nasal', 'A'),
    (14, 'Llagas', 'A'), (14, 'Mal aliento', 'A'), (15, 'Caida del cabello', 'A'),
    (141, 'Dolor dental', 'A'), (142, 'Lengua blanca', 'A'), (143, 'Dolor de garganta', 'A'),
    (21, 'Rigidez de nuca', 'A'), (22, 'Bocio', 'A'),
    (31, 'Dolor de hombro', 'A'), (32, 'Entumecimiento', 'A'), (33, 'Temblor', 'A'),
    (321, 'Dolor de codo', 'A'), (322, 'Calambres en el antebrazo', 'A'), (331, 'Hinchazon de dedos', 'A'), (332, 'Dolor de muneca', 'A'),
    (41, 'Dolor de pecho', 'A'), (42, 'Tos', 'A'), (42, 'Dificultad para respirar', 'A'), (43, 'Palpitaciones', 'A'),
    (44, 'Dolor mamario', 'A'), (44, 'Secrecion del pezon', 'F'), (44, 'Ginecomastia', 'M'),
    (51, 'Acidez', 'A'), (51, 'Nauseas', 'A'), (52, 'Ictericia', 'A'), (53, 'Diarrea', 'A'), (53, 'Estrenimiento', 'A'), (54, 'Dolor lumbar', 'A'),
    (61, 'Secrecion uretral', 'M'), (62, 'Dolor testicular', 'M'), (673, 'Dificultad para orinar', 'M'),
    (64, 'Dolor menstrual', 'F'), (65, 'Dolor pelvico', 'F'), (66, 'Flujo vaginal', 'F'),
    (67, 'Orina turbia', 'A'), (671, 'Ardor al orinar', 'A'), (672, 'Goteo', 'A'),
    (71, 'Dolor de cadera', 'A'), (72, 'Calambres', 'A'), (73, 'Dolor de rodilla', 'A'), (74, 'Varices', 'A'),
    (81, 'Esguince', 'A'), (82, 'Dolor plantar', 'A'), (83, 'Una encarnada', 'A'),
    (55, 'Colico biliar', 'A'), (56, 'Dolor en barra', 'A'), (57, 'Dolor bajo las costillas izquierdas', 'A'), (58, 'Dolor en fosa iliaca derecha', 'A'),
    (59, 'Distension abdominal', 'A'), (510, 'Hernia umbilical', 'A'), (511, 'Sangrado rectal', 'A'), (512, 'Hernia', 'A');

-- Indications (tipo 1) and medicines (tipo 2); the page shows and sends back the name.
CREATE TABLE tratamiento (
    nombre VARCHAR(100) PRIMARY KEY,
    tipo TINYINT NOT NULL,
    existencia INT NOT NULL DEFAULT 0
);

-- A saved consultation: usuario is the signed-in doctor who saved it.
CREATE TABLE consulta (
    idconsulta INT AUTO_INCREMENT PRIMARY KEY,
    fecha DATETIME NOT NULL,
    idpaciente INT NOT NULL,
    usuario VARCHAR(50) NOT NULL,
    FOREIGN KEY (idpaciente) REFERENCES paciente (idpaciente)
);

CREATE TABLE consultasintoma (
    idconsulta INT NOT NULL,
    idsintoma INT NOT NULL,
    observaciones VARCHAR(500) NOT NULL DEFAULT '',
    FOREIGN KEY (idconsulta) REFERENCES consulta (idconsulta),
    FOREIGN KEY (idsintoma) REFERENCES sintoma (idsintoma)
);

-- The medicines and indications of a consultation.
CREATE TABLE consultatratamiento (
    idconsulta INT NOT NULL,
    nombre VARCHAR(100) NOT NULL,
    observaciones VARCHAR(500) NOT NULL DEFAULT '',
    FOREIGN KEY (idconsulta) REFERENCES consulta (idconsulta),
    FOREIGN KEY (nombre) REFERENCES tratamiento (nombre)
);

INSERT INTO tratamiento (nombre, tipo, existencia) VALUES
    ('Reposo en cama', 1, 0), ('Reposo relativo', 1, 0), ('Dieta blanda', 1, 0), ('Dieta sin sal', 1, 0),
    ('Abundantes liquidos', 1, 0), ('Compresas frias', 1, 0), ('Compresas calientes', 1, 0),
    ('Ejercicio moderado', 1, 0), ('Control en una semana', 1, 0), ('Examen de sangre', 1, 0),
    ('Paracetamol 500 mg', 2, 120), ('Ibuprofeno 400 mg', 2, 80), ('Amoxicilina 500 mg', 2, 0),
    ('Omeprazol 20 mg', 2, 45), ('Loratadina 10 mg', 2, 0), ('Salbutamol inhalador', 2, 12),
    ('Metformina 850 mg', 2, 60), ('Diclofenaco gel', 2, 0), ('Naproxeno 250 mg', 2, 30);

-- Earlier consultations: two of Juan Perez, so that his history is a slider before any save,
-- and one of Ana Torres, whose history has two slides after a save.
INSERT INTO consulta (idconsulta, fecha, idpaciente, usuario) VALUES
    (1, '2026-09-14 09:30:00', 1, 'drlopez'),
    (2, '2026-11-20 10:15:00', 1, 'drlopez'),
    (3, '2026-10-02 16:40:00', 4, 'drgarcia');
INSERT INTO consultasintoma (idconsulta, idsintoma, observaciones)
    SELECT 1, idsintoma, 'Al agacharse' FROM sintoma WHERE descripcion = 'Dolor lumbar'
    UNION ALL SELECT 2, idsintoma, 'Seca, por las noches' FROM sintoma WHERE descripcion = 'Tos'
    UNION ALL SELECT 3, idsintoma, 'Despues de comer' FROM sintoma WHERE descripcion = 'Acidez';
INSERT INTO consultatratamiento (idconsulta, nombre, observaciones) VALUES
    (1, 'Ibuprofeno 400 mg', 'Cada 12 horas por 5 dias'),
    (1, 'Compresas calientes', ''),
    (2, 'Salbutamol inhalador', '2 inhalaciones cada 8 horas'),
    (2, 'Abundantes liquidos', ''),
    (3, 'Omeprazol 20 mg', 'Una en ayunas por 14 dias'),
    (3, 'Dieta blanda', 'Sin picante ni cafe');
