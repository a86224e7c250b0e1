/*
 * Stand-in for the ICR engine library ICRXI.dll, with the entry points the driver test bench
 * calls: ICRXI_Init(configuration file) and ICRXI_GetCurrentResult(info, result). The answers
 * come from the file given to ICRXI_Init (NULL or "" = ICRXI.INI in the current folder): 2000
 * (RC_ICR_INI_FILE_MISSING) when the file cannot be read, 101 (RC_INT_GENERAL_ERROR) when it
 * holds no [section], 0 (RC_OK) otherwise. Each section holding an ID= key describes one field
 * of the result: its ID=, TYPE= and TEXT= (keys in any case) are the field's id, type and text
 * read, one line; the result holds the first ten such fields. Before a good ICRXI_Init the
 * result answers 106 (RC_INT_NOT_CONFIGURED).
 * Windows paths: '\' becomes '/' and a leading drive ("C:") is dropped.
 * No recognition is done here.
 */
#include <stdio.h>
#include <stdlib.h>
#include <string.h>
#include <strings.h>

#define RC_OK 0
#define RC_INT_GENERAL_ERROR 101
#define RC_INT_NOT_CONFIGURED 106
#define RC_ICR_INI_FILE_MISSING 2000
#define MAX_FIELDS 10

typedef struct {
	short field_count;
} t_icrinfo;

typedef struct {
	short field_id, field_type, string_lenght, line_count, Line_Number;
	char string_read[256], string_reject[256];
} t_icrfield;

static t_icrfield fields[MAX_FIELDS];
static short field_count = -1;

short ICRXI_Init(const char *ini)
{
	char path[4096], line[1024];
	const char *s = (ini && *ini) ? ini : "ICRXI.INI";
	size_t i;
	FILE *f;
	int sections = 0, n = 0, has_id = 0;
	t_icrfield cur;

	if (((s[0] | 32) >= 'a' && (s[0] | 32) <= 'z') && s[1] == ':')
		s += 2;
	for (i = 0; s[i] && i < sizeof path - 1; i++)
		path[i] = s[i] == '\\' ? '/' : s[i];
	path[i] = 0;
	field_count = -1;
	f = fopen(path, "r");
	if (!f)
		return RC_ICR_INI_FILE_MISSING;
	memset(fields, 0, sizeof fields);
	memset(&cur, 0, sizeof cur);
	while (fgets(line, sizeof line, f)) {
		char *p = line + strspn(line, " \t"), *v = strchr(p, '=');
		p[strcspn(p, "\r\n")] = 0;
		if (*p == '[' && strchr(p, ']')) {
			if (has_id && n < MAX_FIELDS)
				fields[n++] = cur;
			memset(&cur, 0, sizeof cur);
			has_id = 0;
			sections++;
		} else if (sections && v) {
			*v++ = 0;
			if (!strcasecmp(p, "ID"))
				cur.field_id = (short)atoi(v), has_id = 1;
			else if (!strcasecmp(p, "TYPE"))
				cur.field_type = (short)atoi(v);
			else if (!strcasecmp(p, "TEXT")) {
				snprintf(cur.string_read, sizeof cur.string_read, "%s", v);
				cur.string_lenght = (short)strlen(cur.string_read);
				cur.line_count = cur.Line_Number = 1;
			}
		}
	}
	if (has_id && n < MAX_FIELDS)
		fields[n++] = cur;
	fclose(f);
	if (!sections)
		return RC_INT_GENERAL_ERROR;
	field_count = (short)n;
	return RC_OK;
}

short ICRXI_GetCurrentResult(t_icrinfo *info, t_icrfield result[MAX_FIELDS])
{
	if (field_count < 0)
		return RC_INT_NOT_CONFIGURED;
	info->field_count = field_count;
	memcpy(result, fields, sizeof fields);
	return RC_OK;
}
