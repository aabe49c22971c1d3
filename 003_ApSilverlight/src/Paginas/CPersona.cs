/*
 * Holds a person's birth date, name, surnames and phone as strings, and checks three of them
 * against DataAnnotations rules each time they are assigned through a property. The setters for
 * Nombre, Apellidos and Telefono call Validator.ValidateProperty before storing, so a rejected
 * value throws ValidationException and the field keeps its previous value. The constructor writes
 * the fields directly and runs none of these checks. Fecha_nacimiento accepts any string.
 */
namespace ApSilverlight.Paginas
{
    using System;
    using System.ComponentModel.DataAnnotations;

    public class CPersona
    {
        private String fecha_nacimiento;
        private String nombre;
        private String apellidos;
        private String telefono;

        /// <summary>
        /// Assigns the backing fields directly, so values passed here are never validated, and any
        /// argument left out stays null.
        /// </summary>
        public CPersona(String f = null, String n = null, String a = null, String t = null)
        {
            this.fecha_nacimiento = f;
            this.nombre = n;
            this.apellidos = a;
            this.telefono = t;
        }

        public String Fecha_nacimiento
        {
            get { return fecha_nacimiento; }
            set { fecha_nacimiento = value; }
        }

        /// <summary>
        /// Required rejects null and empty. The pattern must match the whole value: letters, the
        /// accented ranges, ñ, ü and whitespace, from 1 to 32 characters. Digits or punctuation
        /// fail.
        /// </summary>
        [Required(ErrorMessage = "Se requiere el nombre")]
        [RegularExpression(@"[a-zA-Zá-úÁ-ÚñÑüÜ\s]{1,32}", ErrorMessage = "No se permiten ni números ni caracteres especiales")]
        [Display(Name = "Apellidos y nombre:", Description = "Introduzca primero los apellidos y después el nombre.")]
        public String Nombre
        {
            get { return nombre; }
            set
            {
                // Validation runs before the assignment, so a failing value throws here and the
                // old name is kept.
                Validator.ValidateProperty(value,
                    new ValidationContext(this, null, null) { MemberName = "Nombre" });
                nombre = value;
            }
        }

        [Required(ErrorMessage = "Se requieren los apellidos")]
        [RegularExpression(@"[a-zA-Zá-úÁ-ÚñÑüÜ\s]{1,32}", ErrorMessage = "No se permiten ni números ni caracteres especiales")]
        public String Apellidos
        {
            get { return apellidos; }
            set
            {
                Validator.ValidateProperty(value,
                new ValidationContext(this, null, null) { MemberName = "Apellidos" });
                apellidos = value;
            }
        }

        /// <summary>
        /// With no Required rule, null or empty passes, because the regex check skips empty values.
        /// "612 345 678" has 11 characters and is accepted, while "12345678" has only 8 and is
        /// rejected.
        /// </summary>
        [Display(Name = "Número de teléfono:", Description = "Un valor compuesto por dígitos, signo + y espacios")]
        [RegularExpression(@"[+0-9\s]{9,12}", ErrorMessage = "Debe haber entre 9 y 12 caracteres: dígitos, signo + y espacios")]
        public String Telefono
        {
            get { return telefono; }
            set
            {
                Validator.ValidateProperty(value,
                    new ValidationContext(this, null, null) { MemberName = "Telefono" });
                telefono = value;
            }
        }
        /// <summary>
        /// Reads through the getters, name first and then surnames. A null part adds nothing, so
        /// only the separating space remains.
        /// </summary>
        public override string ToString()
        {
            return this.Nombre + " " + this.Apellidos;
        }
    }
}
