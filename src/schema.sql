-- Esquema SQLite de NivelesAcceso
CREATE TABLE empleados (codigo INTEGER PRIMARY KEY, nombre TEXT NOT NULL, apellidos TEXT NOT NULL DEFAULT '', contraseña TEXT NOT NULL DEFAULT '');
CREATE TABLE PERMISOS_EMPLEADO (PER_COD_PERMISO INTEGER PRIMARY KEY, EMPLEADOS_CODIGO INTEGER NOT NULL, PER_DLL TEXT NOT NULL,
    PER_FORMULARIO TEXT NOT NULL, PER_BOTON TEXT NOT NULL, PER_STATUS TEXT, TIENDAS_ID_CLIENTE INTEGER, TIENDAS_CODTIENDAS INTEGER);
-- La cuenta: fila 'usuario' (dato = contraseña) y fila 'cliente' (dato = fecha de nacimiento dd/MM/yyyy)
CREATE TABLE cuenta (tipo TEXT PRIMARY KEY, dato TEXT, apellido_madre TEXT);
CREATE TABLE clientes (id_cliente INTEGER PRIMARY KEY, nombre TEXT, password TEXT, fecha_nacimiento TEXT, apellido_madre TEXT);
-- Colores por terminal (ARGB); sin fila, los del diseño
CREATE TABLE colores (disco_num TEXT NOT NULL, proc TEXT NOT NULL, color_fondo INTEGER, color_barras INTEGER);
-- Ajustes de la instalación: una fila; sin fila, ningún módulo extra
CREATE TABLE configuracion (notas_credito INTEGER NOT NULL DEFAULT 0);
