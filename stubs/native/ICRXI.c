/*
 * Stand-in for the ICR engine library ICRXI.dll, with the one entry point the driver test bench
 * calls: ICRXI_Init(configuration file). The answer comes from the file it is given (NULL or ""
 * = ICRXI.INI in the current folder): 2000 (RC_ICR_INI_FILE_MISSING) when the file cannot be
 * read, 101 (RC_INT_GENERAL_ERROR) when it holds no [section], 0 (RC_OK) otherwise.
 * Windows paths: '\' becomes '/' and a leading drive ("C:") is dropped.
 * No recognition is done here.
 */
#include <stdio.h>
#include <string.h>

#define RC_OK 0
#define RC_INT_GENERAL_ERROR 101
#define RC_ICR_INI_FILE_MISSING 2000

short ICRXI_Init(const char *ini)
{
	char path[4096], line[1024];
	const char *s = (ini && *ini) ? ini : "ICRXI.INI";
	size_t i;
	FILE *f;
	int sections = 0;

	if (((s[0] | 32) >= 'a' && (s[0] | 32) <= 'z') && s[1] == ':')
		s += 2;
	for (i = 0; s[i] && i < sizeof path - 1; i++)
		path[i] = s[i] == '\\' ? '/' : s[i];
	path[i] = 0;
	f = fopen(path, "r");
	if (!f)
		return RC_ICR_INI_FILE_MISSING;
	while (fgets(line, sizeof line, f)) {
		char *p = line + strspn(line, " \t");
		if (*p == '[' && strchr(p, ']'))
			sections++;
	}
	fclose(f);
	return sections ? RC_OK : RC_INT_GENERAL_ERROR;
}
