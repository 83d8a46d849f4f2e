-- Datos de muestra del ejemplo
INSERT INTO empleados (codigo, nombre, apellidos, contraseña) VALUES
    (1, 'Ana', 'Ruiz Gómez', '1111'), (2, 'Luis', 'Pérez Sanz', '2222'), (3, 'Marta', 'López Díaz', '3333');
INSERT INTO cuenta (tipo, dato, apellido_madre) VALUES ('usuario', 'clave', NULL), ('cliente', '01/02/1970', 'Martínez');
