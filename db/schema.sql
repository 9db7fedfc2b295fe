-- Tables and columns named by the SQL of the Bultos window (src/Bultos*.vb), for MariaDB 10.11.
CREATE TABLE IF NOT EXISTS prts_cabecera_portes (
  id_porte_cabecera INT, id_propio INT, revision_porte INT, id_asunto INT, solicitante INT,
  clasificacion_envio VARCHAR(255), palabra_clave VARCHAR(255)
) ENGINE=InnoDB DEFAULT CHARSET=utf8mb4;

CREATE TABLE IF NOT EXISTS prts_datos_porte (
  id_porte_cabecera INT, revision_porte INT, transporte VARCHAR(255), incluye_BEE VARCHAR(255),
  entrega_agencia VARCHAR(255), entrega_servicio VARCHAR(255)
) ENGINE=InnoDB DEFAULT CHARSET=utf8mb4;

CREATE TABLE IF NOT EXISTS prts_estados_porte (
  id INT AUTO_INCREMENT PRIMARY KEY, id_propio INT, revision INT, id_tipo_estado INT,
  fecha_inicio DATETIME, fecha_fin DATETIME, cod_empleado INT
) ENGINE=InnoDB DEFAULT CHARSET=utf8mb4;

CREATE TABLE IF NOT EXISTS prts_tipos_estado (
  id_tipo_estado INT AUTO_INCREMENT PRIMARY KEY, tipo_estado VARCHAR(255)
) ENGINE=InnoDB DEFAULT CHARSET=utf8mb4;

CREATE TABLE IF NOT EXISTS prts_bultos (
  id_bulto INT AUTO_INCREMENT PRIMARY KEY, id_porte_cabecera INT, revision_porte INT, id_ruta INT,
  origen INT, destino INT, largo INT, alto INT, ancho INT, peso INT, dimensiones DECIMAL(12,2), volumen DECIMAL(12,3),
  tipo_bulto VARCHAR(255), apilable VARCHAR(255), fragil VARCHAR(255), documentacion VARCHAR(255),
  medios_carga VARCHAR(255), medios_descarga VARCHAR(255), aereo_maritimo VARCHAR(255), paletizado VARCHAR(255),
  tipo_contenedor VARCHAR(255), orden_bulto INT, clasificacion VARCHAR(255),
  MRW_0830pb DECIMAL(12,2), MRW_1000pb DECIMAL(12,2), MRW_1200pb DECIMAL(12,2), MRW_1400pb DECIMAL(12,2), MRW_1900pb DECIMAL(12,2),
  MRW_0830s40_60 DECIMAL(12,2), MRW_1000s40_60 DECIMAL(12,2), MRW_1200s40_60 DECIMAL(12,2), MRW_1400s40_60 DECIMAL(12,2), MRW_1900s40_60 DECIMAL(12,2),
  MRW_0830s60_80 DECIMAL(12,2), MRW_1000s60_80 DECIMAL(12,2), MRW_1200s60_80 DECIMAL(12,2), MRW_1400s60_80 DECIMAL(12,2), MRW_1900s60_80 DECIMAL(12,2),
  MRW_0830sa_m DECIMAL(12,2), MRW_1000sa_m DECIMAL(12,2), MRW_1200sa_m DECIMAL(12,2), MRW_1400sa_m DECIMAL(12,2), MRW_1900sa_m DECIMAL(12,2),
  MRW_0830sotros DECIMAL(12,2), MRW_1000sotros DECIMAL(12,2), MRW_1200sotros DECIMAL(12,2), MRW_1400sotros DECIMAL(12,2), MRW_1900sotros DECIMAL(12,2),
  SEUR_0830pb DECIMAL(12,2), SEUR_1000pb DECIMAL(12,2), SEUR_1330pb DECIMAL(12,2), SEUR_1900pb DECIMAL(12,2),
  SEUR_0830sfijo DECIMAL(12,2), SEUR_1000sfijo DECIMAL(12,2), SEUR_1330sfijo DECIMAL(12,2), SEUR_1900sfijo DECIMAL(12,2),
  SEUR_0830scomb DECIMAL(12,2), SEUR_1000scomb DECIMAL(12,2), SEUR_1330scomb DECIMAL(12,2), SEUR_1900scomb DECIMAL(12,2),
  SEUR_0830sa_m DECIMAL(12,2), SEUR_1000sa_m DECIMAL(12,2), SEUR_1330sa_m DECIMAL(12,2), SEUR_1900sa_m DECIMAL(12,2),
  SEUR_0830sotros DECIMAL(12,2), SEUR_1000sotros DECIMAL(12,2), SEUR_1330sotros DECIMAL(12,2), SEUR_1900sotros DECIMAL(12,2),
  SEUR_0830ssabado DECIMAL(12,2), SEUR_1000ssabado DECIMAL(12,2), SEUR_1330ssabado DECIMAL(12,2), SEUR_1900ssabado DECIMAL(12,2),
  SEUR_0830s3000 DECIMAL(12,2), SEUR_1000s3000 DECIMAL(12,2), SEUR_1330s3000 DECIMAL(12,2), SEUR_1900s3000 DECIMAL(12,2),
  SEUR_0830snpal DECIMAL(12,2), SEUR_1000snpal DECIMAL(12,2), SEUR_1330snpal DECIMAL(12,2), SEUR_1900snpal DECIMAL(12,2),
  Camionpb DECIMAL(12,2), Camions1 DECIMAL(12,2), Camions2 DECIMAL(12,2), Camionsa_m DECIMAL(12,2), PersonaDestino VARCHAR(255)
) ENGINE=InnoDB DEFAULT CHARSET=utf8mb4;

CREATE TABLE IF NOT EXISTS prts_coste_bulto_ag (
  id INT AUTO_INCREMENT PRIMARY KEY, id_propio INT, revision INT, id_bulto INT, id_agencia VARCHAR(255),
  servicio VARCHAR(255), concepto VARCHAR(255), importe VARCHAR(255)
) ENGINE=InnoDB DEFAULT CHARSET=utf8mb4;

CREATE TABLE IF NOT EXISTS prts_porcentajecostebulto (
  id INT AUTO_INCREMENT PRIMARY KEY, id_bulto INT, id_asunto INT, porcentaje INT
) ENGINE=InnoDB DEFAULT CHARSET=utf8mb4;

CREATE TABLE IF NOT EXISTS prts_bulto_espera (
  id_bulto_espera INT AUTO_INCREMENT PRIMARY KEY, id_porte_propio INT, revision INT, origen INT, destino INT,
  largo INT, alto INT, ancho INT, peso INT, dimensiones INT, volumen INT, tipo_bulto VARCHAR(255), apilable VARCHAR(255),
  fragil VARCHAR(255), paletizado VARCHAR(255), persona_contacto_origen INT, persona_contacto_destino INT, asunto INT,
  fecha_entrega DATE, coste_estimado DECIMAL(12,2), bulto_independiente VARCHAR(255), clasificacion VARCHAR(255),
  medios_carga VARCHAR(255), medios_descarga VARCHAR(255), fecha_envio DATE, id_bulto INT
) ENGINE=InnoDB DEFAULT CHARSET=utf8mb4;

CREATE TABLE IF NOT EXISTS prts_ruta (
  id_ruta INT AUTO_INCREMENT PRIMARY KEY, id_porte_cabecera INT, Fecha_salida DATETIME, Fecha_entrada DATETIME,
  camion VARCHAR(255), observaciones VARCHAR(255)
) ENGINE=InnoDB DEFAULT CHARSET=utf8mb4;

CREATE TABLE IF NOT EXISTS prts_elementos_ruta (
  id_ruta INT, id_direccionDelegacion INT, odp VARCHAR(255), Persona_contacto INT, Fecha_llegada DATETIME, horario VARCHAR(255)
) ENGINE=InnoDB DEFAULT CHARSET=utf8mb4;

CREATE TABLE IF NOT EXISTS prts_direcciones_envio (
  id_direccionDelegacion INT AUTO_INCREMENT PRIMARY KEY, id_delegacion INT, nombre_direccion VARCHAR(255),
  calle VARCHAR(255), numero VARCHAR(255), escalera VARCHAR(255), puerta VARCHAR(255), cod_postal VARCHAR(255),
  localidad VARCHAR(255), provincia VARCHAR(255), pais VARCHAR(255)
) ENGINE=InnoDB DEFAULT CHARSET=utf8mb4;

CREATE TABLE IF NOT EXISTS delegaciones (
  id_delegacion INT AUTO_INCREMENT PRIMARY KEY, cod_delegacion VARCHAR(255), delegacion VARCHAR(255)
) ENGINE=InnoDB DEFAULT CHARSET=utf8mb4;

CREATE TABLE IF NOT EXISTS provincias (
  cod_prov INT PRIMARY KEY, provincia VARCHAR(255)
) ENGINE=InnoDB DEFAULT CHARSET=utf8mb4;

CREATE TABLE IF NOT EXISTS prts_zonas_envio (
  origen INT, provincia VARCHAR(255), cod_provincia INT,
  tipo_mrw VARCHAR(255), tipo_seur VARCHAR(255), tipo_nacex VARCHAR(255), tipo_tnt VARCHAR(255)
) ENGINE=InnoDB DEFAULT CHARSET=utf8mb4;

CREATE TABLE IF NOT EXISTS prts_preciario (
  agencia VARCHAR(255), tarifa VARCHAR(255), servicio VARCHAR(255), peso INT, dimensiones INT, zona VARCHAR(255),
  adicional VARCHAR(255), denominacion VARCHAR(255), precio DECIMAL(12,2)
) ENGINE=InnoDB DEFAULT CHARSET=utf8mb4;

CREATE TABLE IF NOT EXISTS asuntos (
  id_asunto INT AUTO_INCREMENT PRIMARY KEY, asunto VARCHAR(255), estado_asunto_libro VARCHAR(255)
) ENGINE=InnoDB DEFAULT CHARSET=utf8mb4;

CREATE TABLE IF NOT EXISTS empleados (
  cod_empleado INT AUTO_INCREMENT PRIMARY KEY, nombre_completo VARCHAR(255), id_email INT
) ENGINE=InnoDB DEFAULT CHARSET=utf8mb4;

CREATE TABLE IF NOT EXISTS prts_contactos_externos (
  id_contacto_externo INT AUTO_INCREMENT PRIMARY KEY, nombre_completo VARCHAR(255)
) ENGINE=InnoDB DEFAULT CHARSET=utf8mb4;

CREATE TABLE IF NOT EXISTS agencias_de_transporte (
  id_agencia INT AUTO_INCREMENT PRIMARY KEY, agencia VARCHAR(255)
) ENGINE=InnoDB DEFAULT CHARSET=utf8mb4;

CREATE TABLE IF NOT EXISTS prts_servicios (
  id_servicios INT AUTO_INCREMENT PRIMARY KEY, servicio VARCHAR(255)
) ENGINE=InnoDB DEFAULT CHARSET=utf8mb4;

CREATE TABLE IF NOT EXISTS prts_coste_transportistas (
  id INT AUTO_INCREMENT PRIMARY KEY, id_propio INT, revision INT, id_agencia INT, precio_base DECIMAL(12,2),
  disponibilidad DECIMAL(12,2), suplemento DECIMAL(12,2), aereo_maritimo DECIMAL(12,2), total DECIMAL(12,2)
) ENGINE=InnoDB DEFAULT CHARSET=utf8mb4;

CREATE TABLE IF NOT EXISTS historico_lineas_empleados (
  id_empleado INT, id_linea INT, f_fin DATE
) ENGINE=InnoDB DEFAULT CHARSET=utf8mb4;

CREATE TABLE IF NOT EXISTS lineas_telefonicas (
  id_linea INT AUTO_INCREMENT PRIMARY KEY, num_largo VARCHAR(255)
) ENGINE=InnoDB DEFAULT CHARSET=utf8mb4;

CREATE TABLE IF NOT EXISTS emails_zimbra (
  id_email INT AUTO_INCREMENT PRIMARY KEY, email VARCHAR(255)
) ENGINE=InnoDB DEFAULT CHARSET=utf8mb4;

CREATE TABLE IF NOT EXISTS uploads (
  id_upload INT AUTO_INCREMENT PRIMARY KEY, nombre_fichero VARCHAR(255), extension VARCHAR(255), id_estado INT,
  id_empleado_upload INT, fh_upload DATETIME
) ENGINE=InnoDB DEFAULT CHARSET=utf8mb4;

CREATE TABLE IF NOT EXISTS prts_uploads_portes (
  id_upload INT, id_propio INT
) ENGINE=InnoDB DEFAULT CHARSET=utf8mb4;
